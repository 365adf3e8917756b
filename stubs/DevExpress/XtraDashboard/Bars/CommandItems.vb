' Stand-in for DevExpress.XtraDashboard.Bars, the designer-generated dashboard command bars and items: each holds only what the designer
' sets (its place on a bar or ribbon, its editor, its gallery); the bars and items are the XtraBars and Ribbon
' stand-ins'. (Written by a generator from the designer code's calls.)
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraDashboard.Bars
    ' The gallery of a gallery item, with the display options the designer sets.
    Public Class CommandGallery
        Inherits InDropDownGallery

        Public Property AllowHoverImages As Boolean
        Public Property FixedHoverImageSize As Boolean
    End Class

    Public Class CardsToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class ChartLayoutAndStyleRibbonPage
        Inherits RibbonPage
    End Class

    Public Class ChartLayoutPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ChartRotateBarItem
        Inherits BarButtonItem
    End Class

    Public Class ChartSeriesTypeGalleryItem
        Inherits GalleryItem

        Public Property SeriesTypeCaption As String
        Public Property Hint As String
    End Class

    Public Class ChartShowLegendBarItem
        Inherits BarButtonItem
    End Class

    Public Class ChartStylePageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ChartToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class ChartYAxisSettingsBarItem
        Inherits BarButtonItem
    End Class

    Public Class ClearFilterBarItem
        Inherits BarButtonItem
    End Class

    Public Class ContentArrangeInColumnsBarItem
        Inherits BarButtonItem
    End Class

    Public Class ContentArrangeInRowsBarItem
        Inherits BarButtonItem
    End Class

    Public Class ContentArrangementCountBarItem
        Inherits BarEditItem
    End Class

    Public Class ContentArrangementRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ContentAutoArrangeBarItem
        Inherits BarButtonItem
    End Class

    Public Class CrossDataSourceFilteringBarItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Holds only BarItems and Control. The DevExpress DashboardBarController binds its bar items
    ''' to the dashboard designer, so that clicking them runs designer commands.
    ''' </summary>
    Public Class DashboardBarController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner

        ''' <summary>
        ''' BeginInit and EndInit are empty here, so ending initialization connects none of the
        ''' items in BarItems to Control.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DashboardRibbonPage
        Inherits RibbonPage
    End Class

    Public Class DashboardSkinsBarItem
        Inherits BarButtonItem

        Public ReadOnly Property Gallery As New CommandGallery()
    End Class

    Public Class DataRibbonPage
        Inherits RibbonPage
    End Class

    Public Class DataSourceRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class DeleteDataSourceBarItem
        Inherits BarButtonItem
    End Class

    Public Class DeleteItemBarItem
        Inherits BarButtonItem
    End Class

    Public Class DrillDownBarItem
        Inherits BarButtonItem
    End Class

    Public Class DrillDownOnChartArgumentsBarItem
        Inherits BarButtonItem
    End Class

    Public Class DrillDownOnChartSeriesBarItem
        Inherits BarButtonItem
    End Class

    Public Class DrillDownOnPieArgumentsBarItem
        Inherits BarButtonItem
    End Class

    Public Class DrillDownOnPieSeriesBarItem
        Inherits BarButtonItem
    End Class

    Public Class DrillDownRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class DuplicateItemBarItem
        Inherits BarButtonItem
    End Class

    Public Class EditDataSourceBarItem
        Inherits BarButtonItem
    End Class

    Public Class EditFilterBarItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Creates no dashboard here. In DevExpress, clicking it starts a new dashboard in the
    ''' designer, and the Open, Save and Save As items open or save one.
    ''' </summary>
    Public Class FileNewBarItem
        Inherits BarButtonItem
    End Class

    Public Class FileOpenBarItem
        Inherits BarButtonItem
    End Class

    Public Class FileRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class FileSaveAsBarItem
        Inherits BarButtonItem
    End Class

    Public Class FileSaveBarItem
        Inherits BarButtonItem
    End Class

    Public Class FilterByChartArgumentsBarItem
        Inherits BarButtonItem
    End Class

    Public Class FilterByChartSeriesBarItem
        Inherits BarButtonItem
    End Class

    Public Class FilterByPieArgumentsBarItem
        Inherits BarButtonItem
    End Class

    Public Class FilterByPieSeriesBarItem
        Inherits BarButtonItem
    End Class

    Public Class FilteringRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class FormatRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class GalleryChartSeriesTypeItem
        Inherits BarButtonItem

        Public ReadOnly Property Gallery As New CommandGallery()
    End Class

    Public Class GaugeStyleFullCircularBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugeStyleHalfCircularBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugeStyleLeftQuarterCircularBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugeStyleLinearHorizontalBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugeStyleLinearVerticalBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugeStyleRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class GaugeStyleRightQuarterCircularBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugeStyleThreeForthCircularBarItem
        Inherits BarButtonItem
    End Class

    Public Class GaugesToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class GridBandedRowsBarItem
        Inherits BarButtonItem
    End Class

    Public Class GridCellsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class GridColumnHeadersBarItem
        Inherits BarButtonItem
    End Class

    Public Class GridHorizontalLinesBarItem
        Inherits BarButtonItem
    End Class

    Public Class GridMergeCellsBarItem
        Inherits BarButtonItem
    End Class

    Public Class GridToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class GridVerticalLinesBarItem
        Inherits BarButtonItem
    End Class

    Public Class HistoryRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class IgnoreMasterFiltersBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentBottomCenterBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentBottomLeftBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentBottomRightBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentCenterCenterBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentCenterLeftBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentCenterRightBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ImageAlignmentTopCenterBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentTopLeftBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageAlignmentTopRightBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageImportBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageLoadBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageOpenRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ImageOptionsRibbonPage
        Inherits RibbonPage
    End Class

    Public Class ImageSizeModeClipBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageSizeModeRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ImageSizeModeSqueezeBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageSizeModeStretchBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageSizeModeZoomBarItem
        Inherits BarButtonItem
    End Class

    Public Class ImageToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class InsertCardsBarItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Inserts nothing here. In DevExpress, clicking it adds a chart item to the dashboard, and
    ''' each other Insert item does the same for its own kind of item.
    ''' </summary>
    Public Class InsertChartBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertGaugesBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertGridBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertImageBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertPiesBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertPivotBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertRangeFilterBarItem
        Inherits BarButtonItem
    End Class

    Public Class InsertRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class InsertTextBoxBarItem
        Inherits BarButtonItem
    End Class

    Public Class ItemsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class LayoutAndStyleRibbonPage
        Inherits RibbonPage
    End Class

    ''' <summary>
    ''' Toggles no filtering here. In DevExpress, it sets whether the selected dashboard item acts
    ''' as a master filter for the others.
    ''' </summary>
    Public Class MasterFilterBarItem
        Inherits BarButtonItem
    End Class

    Public Class MasterFilterRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class NewDataSourceBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelArgumentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsArgumentAndPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsArgumentAndValueBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsArgumentValueAndPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsBarItem
        Inherits BarSubItem
    End Class

    Public Class PieLabelsDataLabelsNoneBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsValueAndPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsValueBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class PieLabelsTooltipsArgumentAndPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsArgumentAndValueBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsArgumentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsArgumentValueAndPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsNoneBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsValueAndPercentBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieLabelsTooltipsValueBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieStyleDonutBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieStylePieBarItem
        Inherits BarButtonItem
    End Class

    Public Class PieStyleRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class PieTooltipsBarItem
        Inherits BarSubItem
    End Class

    Public Class PiesToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class PivotToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class QuickAccessHistoryRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class QuickAccessRedoBarItem
        Inherits BarButtonItem
    End Class

    ''' <summary>
    ''' Undoes nothing here. In DevExpress, this item undoes the last change made in the dashboard
    ''' designer, and UndoBarItem, RedoBarItem and QuickAccessRedoBarItem act the same way on the
    ''' history.
    ''' </summary>
    Public Class QuickAccessUndoBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterAreaSeriesTypeBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterFullStackedAreaSeriesTypeBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterFullStackedLineSeriesTypeBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterLineSeriesTypeBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterSeriesTypeRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class RangeFilterStackedAreaSeriesTypeBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterStackedLineSeriesTypeBarItem
        Inherits BarButtonItem
    End Class

    Public Class RangeFilterStyleRibbonPage
        Inherits RibbonPage
    End Class

    Public Class RangeFilterToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class RedoBarItem
        Inherits BarButtonItem
    End Class

    Public Class SetCurrencyCultureBarItem
        Inherits BarButtonItem
    End Class

    Public Class SkinsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TextBoxEditTextBarItem
        Inherits BarButtonItem
    End Class

    Public Class TextBoxFormatRibbonPage
        Inherits RibbonPage
    End Class

    Public Class TextBoxSettingsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TextBoxToolsRibbonPageCategory
        Inherits RibbonPageCategory

        Public Property Control As DevExpress.XtraDashboard.DashboardDesigner
    End Class

    Public Class UndoBarItem
        Inherits BarButtonItem
    End Class
End Namespace
