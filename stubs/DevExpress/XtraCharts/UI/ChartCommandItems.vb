' Stand-in for DevExpress.XtraCharts.UI, the designer-generated chart command bars and items: each holds only what the
' designer sets (its place on a bar, its gallery items); the bars and items are the XtraBars and Ribbon stand-ins'.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraCharts.UI
    ''' <summary>
    ''' Holds only BarItems and Control. The DevExpress ChartBarController binds its bar items to
    ''' the chart control, so that clicking them runs chart commands against it.
    ''' </summary>
    Public Class ChartBarController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As ChartControl

        ''' <summary>
        ''' BeginInit and EndInit have empty bodies here, so ending initialization wires none of the
        ''' items in BarItems to Control.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartControlCommandBar
        Inherits Bar
        Public Property Control As ChartControl
    End Class

    Public Class ChartControlCommandGalleryItemGroup
        Inherits GalleryItemGroup
    End Class

    ''' <summary>
    ''' Adds no chart-type command, so choosing a gallery item derived from it changes no series
    ''' view. In DevExpress these gallery items switch the bound chart to the series type their name
    ''' gives.
    ''' </summary>
    Public Class ChartCommandGalleryItem
        Inherits GalleryItem
    End Class

    Public Class ChangeAppearanceGalleryBaseBarManagerItem
        Inherits BarButtonItem
    End Class

    Public Class ChangePaletteGalleryBaseItem
        Inherits BarButtonItem
    End Class

    Public Class ChartAppearanceBar
        Inherits ChartControlCommandBar
    End Class

    Public Class ChartControlCommandGalleryItemGroup2DArea
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup2DBar
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup2DColumn
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup2DLine
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup2DPie
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup3DArea
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup3DColumn
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup3DLine
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroup3DPie
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupConeColumn
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupCylinderColumn
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupFinancial
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupFunnel
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupGantt
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupPoint
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupPolar
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupPyramidColumn
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupRadar
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartControlCommandGalleryItemGroupRange
        Inherits ChartControlCommandGalleryItemGroup
    End Class

    Public Class ChartPrintExportBar
        Inherits ChartControlCommandBar
    End Class

    Public Class ChartTemplatesBar
        Inherits ChartControlCommandBar
    End Class

    Public Class ChartTypeBar
        Inherits ChartControlCommandBar
    End Class

    Public Class ChartWizardBar
        Inherits ChartControlCommandBar
    End Class

    Public Class CreateArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateAreaBaseItem
        Inherits BarButtonItem
    End Class

    Public Class CreateAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateBarBaseItem
        Inherits BarButtonItem
    End Class

    Public Class CreateBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateBubbleChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCandleStickChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateConeBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateConeFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateConeManhattanBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateConeSideBySideFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateConeSideBySideStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateConeStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCylinderBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCylinderFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCylinderManhattanBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCylinderSideBySideFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCylinderSideBySideStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateCylinderStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateDoughnut3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateDoughnutChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateExportBaseItem
        Inherits BarSubItem
    End Class

    Public Class CreateExportToImageBaseItem
        Inherits BarSubItem
    End Class

    Public Class CreateFullStackedArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedLine3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedSplineArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFullStackedSplineAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFunnel3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateFunnelChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateGanttChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateLine3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateLineBaseItem
        Inherits BarButtonItem
    End Class

    Public Class CreateLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateManhattanBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateOtherSeriesTypesBaseItem
        Inherits BarButtonItem
    End Class

    Public Class CreatePie3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePieBaseItem
        Inherits BarButtonItem
    End Class

    Public Class CreatePieChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePointChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePolarAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePolarLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePolarPointChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePyramidBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePyramidFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePyramidManhattanBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePyramidSideBySideFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePyramidSideBySideStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreatePyramidStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRadarAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRadarLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRadarPointChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRangeArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRangeAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRangeBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRotatedBarBaseItem
        Inherits BarButtonItem
    End Class

    Public Class CreateRotatedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRotatedFullStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRotatedSideBySideFullStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRotatedSideBySideStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateRotatedStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateScatterLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSideBySideFullStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSideBySideFullStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSideBySideGanttChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSideBySideRangeBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSideBySideStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSideBySideStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSpline3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSplineArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSplineAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateSplineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedBar3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedBarChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedLine3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedSplineArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStackedSplineAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStepArea3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStepAreaChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStepLine3DChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStepLineChartItem
        Inherits ChartCommandGalleryItem
    End Class

    Public Class CreateStockChartItem
        Inherits ChartCommandGalleryItem
    End Class

    ''' <summary>
    ''' Adds no export command here. In DevExpress, clicking this item exports the bound chart to a
    ''' BMP file, and each other ExportTo item below does the same for its own format.
    ''' </summary>
    Public Class ExportToBMPChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToGIFChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToHTMLChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToJPEGChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToMHTChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToPDFChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToPNGChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToRTFChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToTIFFChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToXLSChartItem
        Inherits BarButtonItem
    End Class

    Public Class ExportToXLSXChartItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Loads no template here, whereas the DevExpress item loads the chart layout from a template
    ''' file. SaveAsTemplateChartItem below saves none either.
    ''' </summary>
    Public Class LoadTemplateChartItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Prints nothing here, while the DevExpress item prints the bound chart. PrintPreviewChartItem
    ''' likewise shows no preview.
    ''' </summary>
    Public Class PrintChartItem
        Inherits BarButtonItem
    End Class

    Public Class PrintPreviewChartItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Opens no wizard here, whereas the DevExpress item runs the Chart Wizard for the bound chart.
    ''' </summary>
    Public Class RunWizardChartItem
        Inherits BarButtonItem
    End Class

    Public Class SaveAsTemplateChartItem
        Inherits BarButtonItem
    End Class
End Namespace
