Partial Class DashboardDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DashboardDesigner))
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItem1 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem2 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem3 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem4 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem5 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem6 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem7 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem8 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup3 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup4 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup5 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem1 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem2 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem3 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup6 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem4 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem5 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem6 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem7 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem8 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem9 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup7 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem10 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem11 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem12 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem13 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem14 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem15 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem16 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup8 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem17 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem18 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup9 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem19 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup10 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem20 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem21 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem22 As DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem = New DevExpress.XtraDashboard.Bars.ChartSeriesTypeGalleryItem()
        Me.DashboardDesigner1 = New DevExpress.XtraDashboard.DashboardDesigner()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.DashboardBackstageViewControl1 = New DevExpress.XtraDashboard.Bars.DashboardBackstageViewControl()
        Me.DashboardBarAndDockingController1 = New DevExpress.XtraDashboard.Native.DashboardBarAndDockingController(Me.components)
        Me.DashboardBackstageNewButton1 = New DevExpress.XtraDashboard.Bars.DashboardBackstageNewButton()
        Me.DashboardBackstageOpenButton1 = New DevExpress.XtraDashboard.Bars.DashboardBackstageOpenButton()
        Me.DashboardBackstageSaveButton1 = New DevExpress.XtraDashboard.Bars.DashboardBackstageSaveButton()
        Me.DashboardBackstageSaveAsButton1 = New DevExpress.XtraDashboard.Bars.DashboardBackstageSaveAsButton()
        Me.DashboardBackstageRecentTab1 = New DevExpress.XtraDashboard.Bars.DashboardBackstageRecentTab()
        Me.BackstageViewClientControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.RecentDashboardsControl1 = New DevExpress.XtraDashboard.Bars.RecentDashboardsControl()
        Me.DashboardBarController1 = New DevExpress.XtraDashboard.Bars.DashboardBarController()
        Me.FileRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.FileRibbonPageGroup()
        Me.DashboardRibbonPage1 = New DevExpress.XtraDashboard.Bars.DashboardRibbonPage()
        Me.FileNewBarItem1 = New DevExpress.XtraDashboard.Bars.FileNewBarItem()
        Me.FileOpenBarItem1 = New DevExpress.XtraDashboard.Bars.FileOpenBarItem()
        Me.FileSaveBarItem1 = New DevExpress.XtraDashboard.Bars.FileSaveBarItem()
        Me.FileSaveAsBarItem1 = New DevExpress.XtraDashboard.Bars.FileSaveAsBarItem()
        Me.HistoryRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.HistoryRibbonPageGroup()
        Me.UndoBarItem1 = New DevExpress.XtraDashboard.Bars.UndoBarItem()
        Me.RedoBarItem1 = New DevExpress.XtraDashboard.Bars.RedoBarItem()
        Me.DataSourceRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.DataSourceRibbonPageGroup()
        Me.NewDataSourceBarItem1 = New DevExpress.XtraDashboard.Bars.NewDataSourceBarItem()
        Me.EditDataSourceBarItem1 = New DevExpress.XtraDashboard.Bars.EditDataSourceBarItem()
        Me.DeleteDataSourceBarItem1 = New DevExpress.XtraDashboard.Bars.DeleteDataSourceBarItem()
        Me.InsertRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.InsertRibbonPageGroup()
        Me.InsertPivotBarItem1 = New DevExpress.XtraDashboard.Bars.InsertPivotBarItem()
        Me.InsertGridBarItem1 = New DevExpress.XtraDashboard.Bars.InsertGridBarItem()
        Me.InsertChartBarItem1 = New DevExpress.XtraDashboard.Bars.InsertChartBarItem()
        Me.InsertPiesBarItem1 = New DevExpress.XtraDashboard.Bars.InsertPiesBarItem()
        Me.InsertGaugesBarItem1 = New DevExpress.XtraDashboard.Bars.InsertGaugesBarItem()
        Me.InsertCardsBarItem1 = New DevExpress.XtraDashboard.Bars.InsertCardsBarItem()
        Me.InsertImageBarItem1 = New DevExpress.XtraDashboard.Bars.InsertImageBarItem()
        Me.InsertTextBoxBarItem1 = New DevExpress.XtraDashboard.Bars.InsertTextBoxBarItem()
        Me.InsertRangeFilterBarItem1 = New DevExpress.XtraDashboard.Bars.InsertRangeFilterBarItem()
        Me.ItemsRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.ItemsRibbonPageGroup()
        Me.DuplicateItemBarItem1 = New DevExpress.XtraDashboard.Bars.DuplicateItemBarItem()
        Me.DeleteItemBarItem1 = New DevExpress.XtraDashboard.Bars.DeleteItemBarItem()
        Me.FormatRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.FormatRibbonPageGroup()
        Me.SetCurrencyCultureBarItem1 = New DevExpress.XtraDashboard.Bars.SetCurrencyCultureBarItem()
        Me.SkinsRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.SkinsRibbonPageGroup()
        Me.DashboardSkinsBarItem1 = New DevExpress.XtraDashboard.Bars.DashboardSkinsBarItem()
        Me.FilteringRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage1 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.PivotToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.PivotToolsRibbonPageCategory()
        Me.EditFilterBarItem1 = New DevExpress.XtraDashboard.Bars.EditFilterBarItem()
        Me.ClearFilterBarItem1 = New DevExpress.XtraDashboard.Bars.ClearFilterBarItem()
        Me.FilteringRibbonPageGroup2 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage2 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.GridToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.GridToolsRibbonPageCategory()
        Me.FilteringRibbonPageGroup3 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage3 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.ChartToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.ChartToolsRibbonPageCategory()
        Me.FilteringRibbonPageGroup4 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage4 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.PiesToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.PiesToolsRibbonPageCategory()
        Me.FilteringRibbonPageGroup5 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage5 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.GaugesToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.GaugesToolsRibbonPageCategory()
        Me.FilteringRibbonPageGroup6 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage6 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.CardsToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.CardsToolsRibbonPageCategory()
        Me.FilteringRibbonPageGroup7 = New DevExpress.XtraDashboard.Bars.FilteringRibbonPageGroup()
        Me.DataRibbonPage7 = New DevExpress.XtraDashboard.Bars.DataRibbonPage()
        Me.RangeFilterToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.RangeFilterToolsRibbonPageCategory()
        Me.MasterFilterRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.IgnoreMasterFiltersBarItem1 = New DevExpress.XtraDashboard.Bars.IgnoreMasterFiltersBarItem()
        Me.MasterFilterRibbonPageGroup2 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.MasterFilterBarItem1 = New DevExpress.XtraDashboard.Bars.MasterFilterBarItem()
        Me.CrossDataSourceFilteringBarItem1 = New DevExpress.XtraDashboard.Bars.CrossDataSourceFilteringBarItem()
        Me.MasterFilterRibbonPageGroup3 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.FilterByChartSeriesBarItem1 = New DevExpress.XtraDashboard.Bars.FilterByChartSeriesBarItem()
        Me.FilterByChartArgumentsBarItem1 = New DevExpress.XtraDashboard.Bars.FilterByChartArgumentsBarItem()
        Me.MasterFilterRibbonPageGroup4 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.FilterByPieSeriesBarItem1 = New DevExpress.XtraDashboard.Bars.FilterByPieSeriesBarItem()
        Me.FilterByPieArgumentsBarItem1 = New DevExpress.XtraDashboard.Bars.FilterByPieArgumentsBarItem()
        Me.MasterFilterRibbonPageGroup5 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.MasterFilterRibbonPageGroup6 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.MasterFilterRibbonPageGroup7 = New DevExpress.XtraDashboard.Bars.MasterFilterRibbonPageGroup()
        Me.DrillDownRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.DrillDownRibbonPageGroup()
        Me.DrillDownBarItem1 = New DevExpress.XtraDashboard.Bars.DrillDownBarItem()
        Me.DrillDownRibbonPageGroup2 = New DevExpress.XtraDashboard.Bars.DrillDownRibbonPageGroup()
        Me.DrillDownOnChartSeriesBarItem1 = New DevExpress.XtraDashboard.Bars.DrillDownOnChartSeriesBarItem()
        Me.DrillDownOnChartArgumentsBarItem1 = New DevExpress.XtraDashboard.Bars.DrillDownOnChartArgumentsBarItem()
        Me.DrillDownRibbonPageGroup3 = New DevExpress.XtraDashboard.Bars.DrillDownRibbonPageGroup()
        Me.DrillDownOnPieSeriesBarItem1 = New DevExpress.XtraDashboard.Bars.DrillDownOnPieSeriesBarItem()
        Me.DrillDownOnPieArgumentsBarItem1 = New DevExpress.XtraDashboard.Bars.DrillDownOnPieArgumentsBarItem()
        Me.DrillDownRibbonPageGroup4 = New DevExpress.XtraDashboard.Bars.DrillDownRibbonPageGroup()
        Me.DrillDownRibbonPageGroup5 = New DevExpress.XtraDashboard.Bars.DrillDownRibbonPageGroup()
        Me.ContentArrangementRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.ContentArrangementRibbonPageGroup()
        Me.LayoutAndStyleRibbonPage1 = New DevExpress.XtraDashboard.Bars.LayoutAndStyleRibbonPage()
        Me.ContentAutoArrangeBarItem1 = New DevExpress.XtraDashboard.Bars.ContentAutoArrangeBarItem()
        Me.ContentArrangeInColumnsBarItem1 = New DevExpress.XtraDashboard.Bars.ContentArrangeInColumnsBarItem()
        Me.ContentArrangeInRowsBarItem1 = New DevExpress.XtraDashboard.Bars.ContentArrangeInRowsBarItem()
        Me.ContentArrangementCountBarItem1 = New DevExpress.XtraDashboard.Bars.ContentArrangementCountBarItem()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.ContentArrangementRibbonPageGroup2 = New DevExpress.XtraDashboard.Bars.ContentArrangementRibbonPageGroup()
        Me.LayoutAndStyleRibbonPage2 = New DevExpress.XtraDashboard.Bars.LayoutAndStyleRibbonPage()
        Me.ContentArrangementRibbonPageGroup3 = New DevExpress.XtraDashboard.Bars.ContentArrangementRibbonPageGroup()
        Me.LayoutAndStyleRibbonPage3 = New DevExpress.XtraDashboard.Bars.LayoutAndStyleRibbonPage()
        Me.GridCellsRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.GridCellsRibbonPageGroup()
        Me.LayoutAndStyleRibbonPage4 = New DevExpress.XtraDashboard.Bars.LayoutAndStyleRibbonPage()
        Me.GridHorizontalLinesBarItem1 = New DevExpress.XtraDashboard.Bars.GridHorizontalLinesBarItem()
        Me.GridVerticalLinesBarItem1 = New DevExpress.XtraDashboard.Bars.GridVerticalLinesBarItem()
        Me.GridMergeCellsBarItem1 = New DevExpress.XtraDashboard.Bars.GridMergeCellsBarItem()
        Me.GridBandedRowsBarItem1 = New DevExpress.XtraDashboard.Bars.GridBandedRowsBarItem()
        Me.GridColumnHeadersBarItem1 = New DevExpress.XtraDashboard.Bars.GridColumnHeadersBarItem()
        Me.ChartLayoutPageGroup1 = New DevExpress.XtraDashboard.Bars.ChartLayoutPageGroup()
        Me.ChartLayoutAndStyleRibbonPage1 = New DevExpress.XtraDashboard.Bars.ChartLayoutAndStyleRibbonPage()
        Me.ChartRotateBarItem1 = New DevExpress.XtraDashboard.Bars.ChartRotateBarItem()
        Me.ChartShowLegendBarItem1 = New DevExpress.XtraDashboard.Bars.ChartShowLegendBarItem()
        Me.ChartYAxisSettingsBarItem1 = New DevExpress.XtraDashboard.Bars.ChartYAxisSettingsBarItem()
        Me.ChartStylePageGroup1 = New DevExpress.XtraDashboard.Bars.ChartStylePageGroup()
        Me.GalleryChartSeriesTypeItem1 = New DevExpress.XtraDashboard.Bars.GalleryChartSeriesTypeItem()
        Me.PieLabelsRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.PieLabelsRibbonPageGroup()
        Me.PieLabelsDataLabelsBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsBarItem()
        Me.PieLabelsDataLabelsNoneBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsNoneBarItem()
        Me.PieLabelsDataLabelArgumentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelArgumentBarItem()
        Me.PieLabelsDataLabelsValueBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsValueBarItem()
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsArgumentAndValueBarItem()
        Me.PieLabelsDataLabelsPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsPercentBarItem()
        Me.PieLabelsDataLabelsValueAndPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsValueAndPercentBarItem()
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsArgumentAndPercentBarItem()
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsDataLabelsArgumentValueAndPercentBarItem()
        Me.PieTooltipsBarItem1 = New DevExpress.XtraDashboard.Bars.PieTooltipsBarItem()
        Me.PieLabelsTooltipsNoneBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsNoneBarItem()
        Me.PieLabelsTooltipsArgumentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsArgumentBarItem()
        Me.PieLabelsTooltipsValueBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsValueBarItem()
        Me.PieLabelsTooltipsArgumentAndValueBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsArgumentAndValueBarItem()
        Me.PieLabelsTooltipsPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsPercentBarItem()
        Me.PieLabelsTooltipsValueAndPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsValueAndPercentBarItem()
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsArgumentAndPercentBarItem()
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1 = New DevExpress.XtraDashboard.Bars.PieLabelsTooltipsArgumentValueAndPercentBarItem()
        Me.PieStyleRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.PieStyleRibbonPageGroup()
        Me.PieStylePieBarItem1 = New DevExpress.XtraDashboard.Bars.PieStylePieBarItem()
        Me.PieStyleDonutBarItem1 = New DevExpress.XtraDashboard.Bars.PieStyleDonutBarItem()
        Me.GaugeStyleRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.GaugeStyleRibbonPageGroup()
        Me.GaugeStyleFullCircularBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleFullCircularBarItem()
        Me.GaugeStyleHalfCircularBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleHalfCircularBarItem()
        Me.GaugeStyleLeftQuarterCircularBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleLeftQuarterCircularBarItem()
        Me.GaugeStyleRightQuarterCircularBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleRightQuarterCircularBarItem()
        Me.GaugeStyleThreeForthCircularBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleThreeForthCircularBarItem()
        Me.GaugeStyleLinearHorizontalBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleLinearHorizontalBarItem()
        Me.GaugeStyleLinearVerticalBarItem1 = New DevExpress.XtraDashboard.Bars.GaugeStyleLinearVerticalBarItem()
        Me.ImageOpenRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.ImageOpenRibbonPageGroup()
        Me.ImageOptionsRibbonPage1 = New DevExpress.XtraDashboard.Bars.ImageOptionsRibbonPage()
        Me.ImageToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.ImageToolsRibbonPageCategory()
        Me.ImageLoadBarItem1 = New DevExpress.XtraDashboard.Bars.ImageLoadBarItem()
        Me.ImageImportBarItem1 = New DevExpress.XtraDashboard.Bars.ImageImportBarItem()
        Me.ImageSizeModeRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.ImageSizeModeRibbonPageGroup()
        Me.ImageSizeModeClipBarItem1 = New DevExpress.XtraDashboard.Bars.ImageSizeModeClipBarItem()
        Me.ImageSizeModeStretchBarItem1 = New DevExpress.XtraDashboard.Bars.ImageSizeModeStretchBarItem()
        Me.ImageSizeModeSqueezeBarItem1 = New DevExpress.XtraDashboard.Bars.ImageSizeModeSqueezeBarItem()
        Me.ImageSizeModeZoomBarItem1 = New DevExpress.XtraDashboard.Bars.ImageSizeModeZoomBarItem()
        Me.ImageAlignmentRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentRibbonPageGroup()
        Me.ImageAlignmentTopLeftBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentTopLeftBarItem()
        Me.ImageAlignmentCenterLeftBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentCenterLeftBarItem()
        Me.ImageAlignmentBottomLeftBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentBottomLeftBarItem()
        Me.ImageAlignmentTopCenterBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentTopCenterBarItem()
        Me.ImageAlignmentCenterCenterBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentCenterCenterBarItem()
        Me.ImageAlignmentBottomCenterBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentBottomCenterBarItem()
        Me.ImageAlignmentTopRightBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentTopRightBarItem()
        Me.ImageAlignmentCenterRightBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentCenterRightBarItem()
        Me.ImageAlignmentBottomRightBarItem1 = New DevExpress.XtraDashboard.Bars.ImageAlignmentBottomRightBarItem()
        Me.TextBoxSettingsRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.TextBoxSettingsRibbonPageGroup()
        Me.TextBoxFormatRibbonPage1 = New DevExpress.XtraDashboard.Bars.TextBoxFormatRibbonPage()
        Me.TextBoxToolsRibbonPageCategory1 = New DevExpress.XtraDashboard.Bars.TextBoxToolsRibbonPageCategory()
        Me.TextBoxEditTextBarItem1 = New DevExpress.XtraDashboard.Bars.TextBoxEditTextBarItem()
        Me.RangeFilterSeriesTypeRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.RangeFilterSeriesTypeRibbonPageGroup()
        Me.RangeFilterStyleRibbonPage1 = New DevExpress.XtraDashboard.Bars.RangeFilterStyleRibbonPage()
        Me.RangeFilterLineSeriesTypeBarItem1 = New DevExpress.XtraDashboard.Bars.RangeFilterLineSeriesTypeBarItem()
        Me.RangeFilterStackedLineSeriesTypeBarItem1 = New DevExpress.XtraDashboard.Bars.RangeFilterStackedLineSeriesTypeBarItem()
        Me.RangeFilterFullStackedLineSeriesTypeBarItem1 = New DevExpress.XtraDashboard.Bars.RangeFilterFullStackedLineSeriesTypeBarItem()
        Me.RangeFilterAreaSeriesTypeBarItem1 = New DevExpress.XtraDashboard.Bars.RangeFilterAreaSeriesTypeBarItem()
        Me.RangeFilterStackedAreaSeriesTypeBarItem1 = New DevExpress.XtraDashboard.Bars.RangeFilterStackedAreaSeriesTypeBarItem()
        Me.RangeFilterFullStackedAreaSeriesTypeBarItem1 = New DevExpress.XtraDashboard.Bars.RangeFilterFullStackedAreaSeriesTypeBarItem()
        Me.QuickAccessHistoryRibbonPageGroup1 = New DevExpress.XtraDashboard.Bars.QuickAccessHistoryRibbonPageGroup()
        Me.QuickAccessUndoBarItem1 = New DevExpress.XtraDashboard.Bars.QuickAccessUndoBarItem()
        Me.QuickAccessRedoBarItem1 = New DevExpress.XtraDashboard.Bars.QuickAccessRedoBarItem()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DashboardBackstageViewControl1.SuspendLayout()
        CType(Me.DashboardBarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl1.SuspendLayout()
        CType(Me.DashboardBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DashboardDesigner1
        '
        Me.DashboardDesigner1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DashboardDesigner1.Location = New System.Drawing.Point(0, 142)
        Me.DashboardDesigner1.MenuManager = Me.RibbonControl1
        Me.DashboardDesigner1.Name = "DashboardDesigner1"
        Me.DashboardDesigner1.Size = New System.Drawing.Size(942, 436)
        Me.DashboardDesigner1.TabIndex = 0
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ApplicationButtonDropDownControl = Me.DashboardBackstageViewControl1
        Me.RibbonControl1.Controller = Me.DashboardBarAndDockingController1
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.FileNewBarItem1, Me.FileOpenBarItem1, Me.FileSaveBarItem1, Me.FileSaveAsBarItem1, Me.UndoBarItem1, Me.RedoBarItem1, Me.NewDataSourceBarItem1, Me.EditDataSourceBarItem1, Me.DeleteDataSourceBarItem1, Me.InsertPivotBarItem1, Me.InsertGridBarItem1, Me.InsertChartBarItem1, Me.InsertPiesBarItem1, Me.InsertGaugesBarItem1, Me.InsertCardsBarItem1, Me.InsertImageBarItem1, Me.InsertTextBoxBarItem1, Me.InsertRangeFilterBarItem1, Me.DuplicateItemBarItem1, Me.DeleteItemBarItem1, Me.SetCurrencyCultureBarItem1, Me.DashboardSkinsBarItem1, Me.EditFilterBarItem1, Me.ClearFilterBarItem1, Me.IgnoreMasterFiltersBarItem1, Me.MasterFilterBarItem1, Me.CrossDataSourceFilteringBarItem1, Me.FilterByChartSeriesBarItem1, Me.FilterByChartArgumentsBarItem1, Me.FilterByPieSeriesBarItem1, Me.FilterByPieArgumentsBarItem1, Me.DrillDownBarItem1, Me.DrillDownOnChartSeriesBarItem1, Me.DrillDownOnChartArgumentsBarItem1, Me.DrillDownOnPieSeriesBarItem1, Me.DrillDownOnPieArgumentsBarItem1, Me.ContentAutoArrangeBarItem1, Me.ContentArrangeInColumnsBarItem1, Me.ContentArrangeInRowsBarItem1, Me.ContentArrangementCountBarItem1, Me.GridHorizontalLinesBarItem1, Me.GridVerticalLinesBarItem1, Me.GridMergeCellsBarItem1, Me.GridBandedRowsBarItem1, Me.GridColumnHeadersBarItem1, Me.ChartRotateBarItem1, Me.ChartShowLegendBarItem1, Me.ChartYAxisSettingsBarItem1, Me.GalleryChartSeriesTypeItem1, Me.PieLabelsDataLabelsBarItem1, Me.PieLabelsDataLabelsNoneBarItem1, Me.PieLabelsDataLabelArgumentBarItem1, Me.PieLabelsDataLabelsValueBarItem1, Me.PieLabelsDataLabelsArgumentAndValueBarItem1, Me.PieLabelsDataLabelsPercentBarItem1, Me.PieLabelsDataLabelsValueAndPercentBarItem1, Me.PieLabelsDataLabelsArgumentAndPercentBarItem1, Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1, Me.PieTooltipsBarItem1, Me.PieLabelsTooltipsNoneBarItem1, Me.PieLabelsTooltipsArgumentBarItem1, Me.PieLabelsTooltipsValueBarItem1, Me.PieLabelsTooltipsArgumentAndValueBarItem1, Me.PieLabelsTooltipsPercentBarItem1, Me.PieLabelsTooltipsValueAndPercentBarItem1, Me.PieLabelsTooltipsArgumentAndPercentBarItem1, Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1, Me.PieStylePieBarItem1, Me.PieStyleDonutBarItem1, Me.GaugeStyleFullCircularBarItem1, Me.GaugeStyleHalfCircularBarItem1, Me.GaugeStyleLeftQuarterCircularBarItem1, Me.GaugeStyleRightQuarterCircularBarItem1, Me.GaugeStyleThreeForthCircularBarItem1, Me.GaugeStyleLinearHorizontalBarItem1, Me.GaugeStyleLinearVerticalBarItem1, Me.ImageLoadBarItem1, Me.ImageImportBarItem1, Me.ImageSizeModeClipBarItem1, Me.ImageSizeModeStretchBarItem1, Me.ImageSizeModeSqueezeBarItem1, Me.ImageSizeModeZoomBarItem1, Me.ImageAlignmentTopLeftBarItem1, Me.ImageAlignmentCenterLeftBarItem1, Me.ImageAlignmentBottomLeftBarItem1, Me.ImageAlignmentTopCenterBarItem1, Me.ImageAlignmentCenterCenterBarItem1, Me.ImageAlignmentBottomCenterBarItem1, Me.ImageAlignmentTopRightBarItem1, Me.ImageAlignmentCenterRightBarItem1, Me.ImageAlignmentBottomRightBarItem1, Me.TextBoxEditTextBarItem1, Me.RangeFilterLineSeriesTypeBarItem1, Me.RangeFilterStackedLineSeriesTypeBarItem1, Me.RangeFilterFullStackedLineSeriesTypeBarItem1, Me.RangeFilterAreaSeriesTypeBarItem1, Me.RangeFilterStackedAreaSeriesTypeBarItem1, Me.RangeFilterFullStackedAreaSeriesTypeBarItem1, Me.QuickAccessUndoBarItem1, Me.QuickAccessRedoBarItem1})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 101
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.PivotToolsRibbonPageCategory1, Me.GridToolsRibbonPageCategory1, Me.ChartToolsRibbonPageCategory1, Me.PiesToolsRibbonPageCategory1, Me.GaugesToolsRibbonPageCategory1, Me.CardsToolsRibbonPageCategory1, Me.RangeFilterToolsRibbonPageCategory1, Me.ImageToolsRibbonPageCategory1, Me.TextBoxToolsRibbonPageCategory1})
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DashboardRibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.RibbonControl1.Size = New System.Drawing.Size(942, 142)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.FileSaveBarItem1)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.QuickAccessUndoBarItem1)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.QuickAccessRedoBarItem1)
        Me.RibbonControl1.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above
        '
        'DashboardBackstageViewControl1
        '
        Me.DashboardBackstageViewControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.Default
        Me.DashboardBackstageViewControl1.Controller = Me.DashboardBarAndDockingController1
        Me.DashboardBackstageViewControl1.Controls.Add(Me.BackstageViewClientControl1)
        Me.DashboardBackstageViewControl1.DashboardRecentTab = Me.DashboardBackstageRecentTab1
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageNewButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageOpenButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageSaveButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageSaveAsButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageRecentTab1)
        Me.DashboardBackstageViewControl1.Location = New System.Drawing.Point(0, 0)
        Me.DashboardBackstageViewControl1.Name = "DashboardBackstageViewControl1"
        Me.DashboardBackstageViewControl1.Ribbon = Me.RibbonControl1
        Me.DashboardBackstageViewControl1.SelectedTab = Me.DashboardBackstageRecentTab1
        Me.DashboardBackstageViewControl1.SelectedTabIndex = 4
        Me.DashboardBackstageViewControl1.Size = New System.Drawing.Size(240, 150)
        Me.DashboardBackstageViewControl1.TabIndex = 2
        '
        'DashboardBackstageNewButton1
        '
        Me.DashboardBackstageNewButton1.DashboardDesigner = Me.DashboardDesigner1
        Me.DashboardBackstageNewButton1.Glyph = CType(resources.GetObject("DashboardBackstageNewButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageNewButton1.Name = "DashboardBackstageNewButton1"
        '
        'DashboardBackstageOpenButton1
        '
        Me.DashboardBackstageOpenButton1.DashboardDesigner = Me.DashboardDesigner1
        Me.DashboardBackstageOpenButton1.Glyph = CType(resources.GetObject("DashboardBackstageOpenButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageOpenButton1.Name = "DashboardBackstageOpenButton1"
        '
        'DashboardBackstageSaveButton1
        '
        Me.DashboardBackstageSaveButton1.DashboardDesigner = Me.DashboardDesigner1
        Me.DashboardBackstageSaveButton1.Glyph = CType(resources.GetObject("DashboardBackstageSaveButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageSaveButton1.Name = "DashboardBackstageSaveButton1"
        '
        'DashboardBackstageSaveAsButton1
        '
        Me.DashboardBackstageSaveAsButton1.DashboardDesigner = Me.DashboardDesigner1
        Me.DashboardBackstageSaveAsButton1.Glyph = CType(resources.GetObject("DashboardBackstageSaveAsButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageSaveAsButton1.Name = "DashboardBackstageSaveAsButton1"
        '
        'DashboardBackstageRecentTab1
        '
        Me.DashboardBackstageRecentTab1.ContentControl = Me.BackstageViewClientControl1
        Me.DashboardBackstageRecentTab1.Name = "DashboardBackstageRecentTab1"
        Me.DashboardBackstageRecentTab1.RecentDashboardsControl = Me.RecentDashboardsControl1
        Me.DashboardBackstageRecentTab1.Selected = True
        '
        'BackstageViewClientControl1
        '
        Me.BackstageViewClientControl1.Controls.Add(Me.RecentDashboardsControl1)
        Me.BackstageViewClientControl1.Location = New System.Drawing.Point(0, 0)
        Me.BackstageViewClientControl1.Name = "BackstageViewClientControl1"
        Me.BackstageViewClientControl1.Size = New System.Drawing.Size(150, 150)
        Me.BackstageViewClientControl1.TabIndex = 0
        '
        'RecentDashboardsControl1
        '
        Me.RecentDashboardsControl1.DashboardDesigner = Me.DashboardDesigner1
        Me.RecentDashboardsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecentDashboardsControl1.ForeColor = System.Drawing.Color.Transparent
        Me.RecentDashboardsControl1.Location = New System.Drawing.Point(0, 0)
        Me.RecentDashboardsControl1.Name = "RecentDashboardsControl1"
        Me.RecentDashboardsControl1.Size = New System.Drawing.Size(150, 150)
        Me.RecentDashboardsControl1.TabIndex = 0
        '
        'DashboardBarController1
        '
        Me.DashboardBarController1.BarItems.Add(Me.FileNewBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FileOpenBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FileSaveBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FileSaveAsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UndoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RedoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.NewDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertPivotBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGridBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertChartBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertPiesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGaugesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertCardsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertImageBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertTextBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertRangeFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DuplicateItemBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteItemBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.SetCurrencyCultureBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardSkinsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ClearFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterByChartSeriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterByChartArgumentsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterByPieSeriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterByPieArgumentsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DrillDownBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DrillDownOnChartSeriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DrillDownOnChartArgumentsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DrillDownOnPieSeriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DrillDownOnPieArgumentsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentAutoArrangeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentArrangeInColumnsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentArrangeInRowsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentArrangementCountBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridHorizontalLinesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridVerticalLinesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridMergeCellsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridBandedRowsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridColumnHeadersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartRotateBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartShowLegendBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartYAxisSettingsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryChartSeriesTypeItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsArgumentAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieTooltipsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieStylePieBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieStyleDonutBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleFullCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleHalfCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleLeftQuarterCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleRightQuarterCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleThreeForthCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleLinearHorizontalBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleLinearVerticalBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageLoadBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageImportBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeClipBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeStretchBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeSqueezeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeZoomBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TextBoxEditTextBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterLineSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterStackedLineSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterFullStackedLineSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterAreaSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterStackedAreaSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterFullStackedAreaSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.QuickAccessUndoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.QuickAccessRedoBarItem1)
        Me.DashboardBarController1.Control = Me.DashboardDesigner1
        '
        'FileRibbonPageGroup1
        '
        Me.FileRibbonPageGroup1.ItemLinks.Add(Me.FileNewBarItem1)
        Me.FileRibbonPageGroup1.ItemLinks.Add(Me.FileOpenBarItem1)
        Me.FileRibbonPageGroup1.ItemLinks.Add(Me.FileSaveBarItem1)
        Me.FileRibbonPageGroup1.ItemLinks.Add(Me.FileSaveAsBarItem1)
        Me.FileRibbonPageGroup1.Name = "FileRibbonPageGroup1"
        '
        'DashboardRibbonPage1
        '
        Me.DashboardRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FileRibbonPageGroup1, Me.HistoryRibbonPageGroup1, Me.DataSourceRibbonPageGroup1, Me.InsertRibbonPageGroup1, Me.ItemsRibbonPageGroup1, Me.FormatRibbonPageGroup1, Me.SkinsRibbonPageGroup1, Me.QuickAccessHistoryRibbonPageGroup1})
        Me.DashboardRibbonPage1.Name = "DashboardRibbonPage1"
        '
        'FileNewBarItem1
        '
        Me.FileNewBarItem1.Id = 1
        Me.FileNewBarItem1.Name = "FileNewBarItem1"
        '
        'FileOpenBarItem1
        '
        Me.FileOpenBarItem1.Id = 2
        Me.FileOpenBarItem1.Name = "FileOpenBarItem1"
        '
        'FileSaveBarItem1
        '
        Me.FileSaveBarItem1.Id = 3
        Me.FileSaveBarItem1.Name = "FileSaveBarItem1"
        '
        'FileSaveAsBarItem1
        '
        Me.FileSaveAsBarItem1.Id = 4
        Me.FileSaveAsBarItem1.Name = "FileSaveAsBarItem1"
        '
        'HistoryRibbonPageGroup1
        '
        Me.HistoryRibbonPageGroup1.ItemLinks.Add(Me.UndoBarItem1)
        Me.HistoryRibbonPageGroup1.ItemLinks.Add(Me.RedoBarItem1)
        Me.HistoryRibbonPageGroup1.Name = "HistoryRibbonPageGroup1"
        '
        'UndoBarItem1
        '
        Me.UndoBarItem1.Id = 5
        Me.UndoBarItem1.Name = "UndoBarItem1"
        '
        'RedoBarItem1
        '
        Me.RedoBarItem1.Id = 6
        Me.RedoBarItem1.Name = "RedoBarItem1"
        '
        'DataSourceRibbonPageGroup1
        '
        Me.DataSourceRibbonPageGroup1.ItemLinks.Add(Me.NewDataSourceBarItem1)
        Me.DataSourceRibbonPageGroup1.ItemLinks.Add(Me.EditDataSourceBarItem1)
        Me.DataSourceRibbonPageGroup1.ItemLinks.Add(Me.DeleteDataSourceBarItem1)
        Me.DataSourceRibbonPageGroup1.Name = "DataSourceRibbonPageGroup1"
        '
        'NewDataSourceBarItem1
        '
        Me.NewDataSourceBarItem1.Id = 7
        Me.NewDataSourceBarItem1.Name = "NewDataSourceBarItem1"
        '
        'EditDataSourceBarItem1
        '
        Me.EditDataSourceBarItem1.Id = 8
        Me.EditDataSourceBarItem1.Name = "EditDataSourceBarItem1"
        '
        'DeleteDataSourceBarItem1
        '
        Me.DeleteDataSourceBarItem1.Id = 9
        Me.DeleteDataSourceBarItem1.Name = "DeleteDataSourceBarItem1"
        '
        'InsertRibbonPageGroup1
        '
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertPivotBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertGridBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertChartBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertPiesBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertGaugesBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertCardsBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertImageBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertTextBoxBarItem1)
        Me.InsertRibbonPageGroup1.ItemLinks.Add(Me.InsertRangeFilterBarItem1)
        Me.InsertRibbonPageGroup1.Name = "InsertRibbonPageGroup1"
        '
        'InsertPivotBarItem1
        '
        Me.InsertPivotBarItem1.Id = 10
        Me.InsertPivotBarItem1.Name = "InsertPivotBarItem1"
        '
        'InsertGridBarItem1
        '
        Me.InsertGridBarItem1.Id = 11
        Me.InsertGridBarItem1.Name = "InsertGridBarItem1"
        '
        'InsertChartBarItem1
        '
        Me.InsertChartBarItem1.Id = 12
        Me.InsertChartBarItem1.Name = "InsertChartBarItem1"
        '
        'InsertPiesBarItem1
        '
        Me.InsertPiesBarItem1.Id = 13
        Me.InsertPiesBarItem1.Name = "InsertPiesBarItem1"
        '
        'InsertGaugesBarItem1
        '
        Me.InsertGaugesBarItem1.Id = 14
        Me.InsertGaugesBarItem1.Name = "InsertGaugesBarItem1"
        '
        'InsertCardsBarItem1
        '
        Me.InsertCardsBarItem1.Id = 15
        Me.InsertCardsBarItem1.Name = "InsertCardsBarItem1"
        '
        'InsertImageBarItem1
        '
        Me.InsertImageBarItem1.Id = 16
        Me.InsertImageBarItem1.Name = "InsertImageBarItem1"
        '
        'InsertTextBoxBarItem1
        '
        Me.InsertTextBoxBarItem1.Id = 17
        Me.InsertTextBoxBarItem1.Name = "InsertTextBoxBarItem1"
        '
        'InsertRangeFilterBarItem1
        '
        Me.InsertRangeFilterBarItem1.Id = 18
        Me.InsertRangeFilterBarItem1.Name = "InsertRangeFilterBarItem1"
        '
        'ItemsRibbonPageGroup1
        '
        Me.ItemsRibbonPageGroup1.ItemLinks.Add(Me.DuplicateItemBarItem1)
        Me.ItemsRibbonPageGroup1.ItemLinks.Add(Me.DeleteItemBarItem1)
        Me.ItemsRibbonPageGroup1.Name = "ItemsRibbonPageGroup1"
        '
        'DuplicateItemBarItem1
        '
        Me.DuplicateItemBarItem1.Id = 19
        Me.DuplicateItemBarItem1.Name = "DuplicateItemBarItem1"
        '
        'DeleteItemBarItem1
        '
        Me.DeleteItemBarItem1.Id = 20
        Me.DeleteItemBarItem1.Name = "DeleteItemBarItem1"
        '
        'FormatRibbonPageGroup1
        '
        Me.FormatRibbonPageGroup1.ItemLinks.Add(Me.SetCurrencyCultureBarItem1)
        Me.FormatRibbonPageGroup1.Name = "FormatRibbonPageGroup1"
        '
        'SetCurrencyCultureBarItem1
        '
        Me.SetCurrencyCultureBarItem1.Id = 21
        Me.SetCurrencyCultureBarItem1.Name = "SetCurrencyCultureBarItem1"
        '
        'SkinsRibbonPageGroup1
        '
        Me.SkinsRibbonPageGroup1.ItemLinks.Add(Me.DashboardSkinsBarItem1)
        Me.SkinsRibbonPageGroup1.Name = "SkinsRibbonPageGroup1"
        '
        'DashboardSkinsBarItem1
        '
        Me.DashboardSkinsBarItem1.Gallery.AllowHoverImages = True
        Me.DashboardSkinsBarItem1.Gallery.ColumnCount = 4
        Me.DashboardSkinsBarItem1.Gallery.FixedHoverImageSize = False
        GalleryItemGroup1.Caption = "Standard Skins"
        GalleryItem1.Caption = "DevExpress Style"
        GalleryItem1.Checked = True
        GalleryItem1.Hint = "DevExpress Style"
        GalleryItem1.HoverImage = CType(resources.GetObject("GalleryItem1.HoverImage"), System.Drawing.Image)
        GalleryItem1.Image = CType(resources.GetObject("GalleryItem1.Image"), System.Drawing.Image)
        GalleryItem1.Tag = "DevExpress Style"
        GalleryItem2.Caption = "DevExpress Dark Style"
        GalleryItem2.Hint = "DevExpress Dark Style"
        GalleryItem2.HoverImage = CType(resources.GetObject("GalleryItem2.HoverImage"), System.Drawing.Image)
        GalleryItem2.Image = CType(resources.GetObject("GalleryItem2.Image"), System.Drawing.Image)
        GalleryItem2.Tag = "DevExpress Dark Style"
        GalleryItem3.Caption = "Seven Classic"
        GalleryItem3.Hint = "Seven Classic"
        GalleryItem3.HoverImage = CType(resources.GetObject("GalleryItem3.HoverImage"), System.Drawing.Image)
        GalleryItem3.Image = CType(resources.GetObject("GalleryItem3.Image"), System.Drawing.Image)
        GalleryItem3.Tag = "Seven Classic"
        GalleryItem4.Caption = "Office 2010 Black"
        GalleryItem4.Hint = "Office 2010 Black"
        GalleryItem4.HoverImage = CType(resources.GetObject("GalleryItem4.HoverImage"), System.Drawing.Image)
        GalleryItem4.Image = CType(resources.GetObject("GalleryItem4.Image"), System.Drawing.Image)
        GalleryItem4.Tag = "Office 2010 Black"
        GalleryItem5.Caption = "Office 2010 Blue"
        GalleryItem5.Hint = "Office 2010 Blue"
        GalleryItem5.HoverImage = CType(resources.GetObject("GalleryItem5.HoverImage"), System.Drawing.Image)
        GalleryItem5.Image = CType(resources.GetObject("GalleryItem5.Image"), System.Drawing.Image)
        GalleryItem5.Tag = "Office 2010 Blue"
        GalleryItem6.Caption = "Office 2010 Silver"
        GalleryItem6.Hint = "Office 2010 Silver"
        GalleryItem6.HoverImage = CType(resources.GetObject("GalleryItem6.HoverImage"), System.Drawing.Image)
        GalleryItem6.Image = CType(resources.GetObject("GalleryItem6.Image"), System.Drawing.Image)
        GalleryItem6.Tag = "Office 2010 Silver"
        GalleryItem7.Caption = "Office 2013"
        GalleryItem7.Hint = "Office 2013"
        GalleryItem7.HoverImage = CType(resources.GetObject("GalleryItem7.HoverImage"), System.Drawing.Image)
        GalleryItem7.Image = CType(resources.GetObject("GalleryItem7.Image"), System.Drawing.Image)
        GalleryItem7.Tag = "Office 2013"
        GalleryItem8.Caption = "VS2010"
        GalleryItem8.Hint = "VS2010"
        GalleryItem8.HoverImage = CType(resources.GetObject("GalleryItem8.HoverImage"), System.Drawing.Image)
        GalleryItem8.Image = CType(resources.GetObject("GalleryItem8.Image"), System.Drawing.Image)
        GalleryItem8.Tag = "VS2010"
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {GalleryItem1, GalleryItem2, GalleryItem3, GalleryItem4, GalleryItem5, GalleryItem6, GalleryItem7, GalleryItem8})
        GalleryItemGroup2.Caption = "Bonus Skins"
        GalleryItemGroup2.Visible = False
        GalleryItemGroup3.Caption = "Theme Skins"
        GalleryItemGroup3.Visible = False
        GalleryItemGroup4.Caption = "Custom Skins"
        GalleryItemGroup4.Visible = False
        Me.DashboardSkinsBarItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1, GalleryItemGroup2, GalleryItemGroup3, GalleryItemGroup4})
        Me.DashboardSkinsBarItem1.Gallery.ImageSize = New System.Drawing.Size(32, 16)
        Me.DashboardSkinsBarItem1.Gallery.ItemCheckMode = DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio
        Me.DashboardSkinsBarItem1.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Top
        Me.DashboardSkinsBarItem1.Glyph = CType(resources.GetObject("DashboardSkinsBarItem1.Glyph"), System.Drawing.Image)
        Me.DashboardSkinsBarItem1.Id = 22
        Me.DashboardSkinsBarItem1.Name = "DashboardSkinsBarItem1"
        '
        'FilteringRibbonPageGroup1
        '
        Me.FilteringRibbonPageGroup1.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup1.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup1.Name = "FilteringRibbonPageGroup1"
        '
        'DataRibbonPage1
        '
        Me.DataRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup1, Me.MasterFilterRibbonPageGroup1})
        Me.DataRibbonPage1.Name = "DataRibbonPage1"
        Me.DataRibbonPage1.Visible = False
        '
        'PivotToolsRibbonPageCategory1
        '
        Me.PivotToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.PivotToolsRibbonPageCategory1.Name = "PivotToolsRibbonPageCategory1"
        Me.PivotToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage1})
        Me.PivotToolsRibbonPageCategory1.Visible = False
        '
        'EditFilterBarItem1
        '
        Me.EditFilterBarItem1.Id = 23
        Me.EditFilterBarItem1.Name = "EditFilterBarItem1"
        '
        'ClearFilterBarItem1
        '
        Me.ClearFilterBarItem1.Id = 24
        Me.ClearFilterBarItem1.Name = "ClearFilterBarItem1"
        '
        'FilteringRibbonPageGroup2
        '
        Me.FilteringRibbonPageGroup2.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup2.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup2.Name = "FilteringRibbonPageGroup2"
        '
        'DataRibbonPage2
        '
        Me.DataRibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup2, Me.MasterFilterRibbonPageGroup2, Me.DrillDownRibbonPageGroup1})
        Me.DataRibbonPage2.Name = "DataRibbonPage2"
        Me.DataRibbonPage2.Visible = False
        '
        'GridToolsRibbonPageCategory1
        '
        Me.GridToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.GridToolsRibbonPageCategory1.Name = "GridToolsRibbonPageCategory1"
        Me.GridToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage2, Me.LayoutAndStyleRibbonPage4})
        Me.GridToolsRibbonPageCategory1.Visible = False
        '
        'FilteringRibbonPageGroup3
        '
        Me.FilteringRibbonPageGroup3.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup3.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup3.Name = "FilteringRibbonPageGroup3"
        '
        'DataRibbonPage3
        '
        Me.DataRibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup3, Me.MasterFilterRibbonPageGroup3, Me.DrillDownRibbonPageGroup2})
        Me.DataRibbonPage3.Name = "DataRibbonPage3"
        Me.DataRibbonPage3.Visible = False
        '
        'ChartToolsRibbonPageCategory1
        '
        Me.ChartToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.ChartToolsRibbonPageCategory1.Name = "ChartToolsRibbonPageCategory1"
        Me.ChartToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage3, Me.ChartLayoutAndStyleRibbonPage1})
        Me.ChartToolsRibbonPageCategory1.Visible = False
        '
        'FilteringRibbonPageGroup4
        '
        Me.FilteringRibbonPageGroup4.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup4.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup4.Name = "FilteringRibbonPageGroup4"
        '
        'DataRibbonPage4
        '
        Me.DataRibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup4, Me.MasterFilterRibbonPageGroup4, Me.DrillDownRibbonPageGroup3})
        Me.DataRibbonPage4.Name = "DataRibbonPage4"
        Me.DataRibbonPage4.Visible = False
        '
        'PiesToolsRibbonPageCategory1
        '
        Me.PiesToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.PiesToolsRibbonPageCategory1.Name = "PiesToolsRibbonPageCategory1"
        Me.PiesToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage4, Me.LayoutAndStyleRibbonPage1})
        Me.PiesToolsRibbonPageCategory1.Visible = False
        '
        'FilteringRibbonPageGroup5
        '
        Me.FilteringRibbonPageGroup5.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup5.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup5.Name = "FilteringRibbonPageGroup5"
        '
        'DataRibbonPage5
        '
        Me.DataRibbonPage5.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup5, Me.MasterFilterRibbonPageGroup5, Me.DrillDownRibbonPageGroup4})
        Me.DataRibbonPage5.Name = "DataRibbonPage5"
        Me.DataRibbonPage5.Visible = False
        '
        'GaugesToolsRibbonPageCategory1
        '
        Me.GaugesToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.GaugesToolsRibbonPageCategory1.Name = "GaugesToolsRibbonPageCategory1"
        Me.GaugesToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage5, Me.LayoutAndStyleRibbonPage2})
        Me.GaugesToolsRibbonPageCategory1.Visible = False
        '
        'FilteringRibbonPageGroup6
        '
        Me.FilteringRibbonPageGroup6.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup6.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup6.Name = "FilteringRibbonPageGroup6"
        '
        'DataRibbonPage6
        '
        Me.DataRibbonPage6.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup6, Me.MasterFilterRibbonPageGroup6, Me.DrillDownRibbonPageGroup5})
        Me.DataRibbonPage6.Name = "DataRibbonPage6"
        Me.DataRibbonPage6.Visible = False
        '
        'CardsToolsRibbonPageCategory1
        '
        Me.CardsToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.CardsToolsRibbonPageCategory1.Name = "CardsToolsRibbonPageCategory1"
        Me.CardsToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage6, Me.LayoutAndStyleRibbonPage3})
        Me.CardsToolsRibbonPageCategory1.Visible = False
        '
        'FilteringRibbonPageGroup7
        '
        Me.FilteringRibbonPageGroup7.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup7.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup7.Name = "FilteringRibbonPageGroup7"
        '
        'DataRibbonPage7
        '
        Me.DataRibbonPage7.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup7, Me.MasterFilterRibbonPageGroup7})
        Me.DataRibbonPage7.Name = "DataRibbonPage7"
        Me.DataRibbonPage7.Visible = False
        '
        'RangeFilterToolsRibbonPageCategory1
        '
        Me.RangeFilterToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.RangeFilterToolsRibbonPageCategory1.Name = "RangeFilterToolsRibbonPageCategory1"
        Me.RangeFilterToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage7, Me.RangeFilterStyleRibbonPage1})
        Me.RangeFilterToolsRibbonPageCategory1.Visible = False
        '
        'MasterFilterRibbonPageGroup1
        '
        Me.MasterFilterRibbonPageGroup1.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.MasterFilterRibbonPageGroup1.Name = "MasterFilterRibbonPageGroup1"
        '
        'IgnoreMasterFiltersBarItem1
        '
        Me.IgnoreMasterFiltersBarItem1.Id = 25
        Me.IgnoreMasterFiltersBarItem1.Name = "IgnoreMasterFiltersBarItem1"
        '
        'MasterFilterRibbonPageGroup2
        '
        Me.MasterFilterRibbonPageGroup2.ItemLinks.Add(Me.MasterFilterBarItem1)
        Me.MasterFilterRibbonPageGroup2.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.MasterFilterRibbonPageGroup2.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.MasterFilterRibbonPageGroup2.Name = "MasterFilterRibbonPageGroup2"
        '
        'MasterFilterBarItem1
        '
        Me.MasterFilterBarItem1.Id = 26
        Me.MasterFilterBarItem1.Name = "MasterFilterBarItem1"
        '
        'CrossDataSourceFilteringBarItem1
        '
        Me.CrossDataSourceFilteringBarItem1.Id = 27
        Me.CrossDataSourceFilteringBarItem1.Name = "CrossDataSourceFilteringBarItem1"
        '
        'MasterFilterRibbonPageGroup3
        '
        Me.MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.FilterByChartSeriesBarItem1)
        Me.MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.FilterByChartArgumentsBarItem1)
        Me.MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.MasterFilterRibbonPageGroup3.Name = "MasterFilterRibbonPageGroup3"
        '
        'FilterByChartSeriesBarItem1
        '
        Me.FilterByChartSeriesBarItem1.Id = 28
        Me.FilterByChartSeriesBarItem1.Name = "FilterByChartSeriesBarItem1"
        '
        'FilterByChartArgumentsBarItem1
        '
        Me.FilterByChartArgumentsBarItem1.Id = 29
        Me.FilterByChartArgumentsBarItem1.Name = "FilterByChartArgumentsBarItem1"
        '
        'MasterFilterRibbonPageGroup4
        '
        Me.MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.FilterByPieSeriesBarItem1)
        Me.MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.FilterByPieArgumentsBarItem1)
        Me.MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.MasterFilterRibbonPageGroup4.Name = "MasterFilterRibbonPageGroup4"
        '
        'FilterByPieSeriesBarItem1
        '
        Me.FilterByPieSeriesBarItem1.Id = 30
        Me.FilterByPieSeriesBarItem1.Name = "FilterByPieSeriesBarItem1"
        '
        'FilterByPieArgumentsBarItem1
        '
        Me.FilterByPieArgumentsBarItem1.Id = 31
        Me.FilterByPieArgumentsBarItem1.Name = "FilterByPieArgumentsBarItem1"
        '
        'MasterFilterRibbonPageGroup5
        '
        Me.MasterFilterRibbonPageGroup5.ItemLinks.Add(Me.MasterFilterBarItem1)
        Me.MasterFilterRibbonPageGroup5.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.MasterFilterRibbonPageGroup5.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.MasterFilterRibbonPageGroup5.Name = "MasterFilterRibbonPageGroup5"
        '
        'MasterFilterRibbonPageGroup6
        '
        Me.MasterFilterRibbonPageGroup6.ItemLinks.Add(Me.MasterFilterBarItem1)
        Me.MasterFilterRibbonPageGroup6.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.MasterFilterRibbonPageGroup6.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.MasterFilterRibbonPageGroup6.Name = "MasterFilterRibbonPageGroup6"
        '
        'MasterFilterRibbonPageGroup7
        '
        Me.MasterFilterRibbonPageGroup7.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.MasterFilterRibbonPageGroup7.Name = "MasterFilterRibbonPageGroup7"
        '
        'DrillDownRibbonPageGroup1
        '
        Me.DrillDownRibbonPageGroup1.ItemLinks.Add(Me.DrillDownBarItem1)
        Me.DrillDownRibbonPageGroup1.Name = "DrillDownRibbonPageGroup1"
        '
        'DrillDownBarItem1
        '
        Me.DrillDownBarItem1.Id = 32
        Me.DrillDownBarItem1.Name = "DrillDownBarItem1"
        '
        'DrillDownRibbonPageGroup2
        '
        Me.DrillDownRibbonPageGroup2.ItemLinks.Add(Me.DrillDownOnChartSeriesBarItem1)
        Me.DrillDownRibbonPageGroup2.ItemLinks.Add(Me.DrillDownOnChartArgumentsBarItem1)
        Me.DrillDownRibbonPageGroup2.Name = "DrillDownRibbonPageGroup2"
        '
        'DrillDownOnChartSeriesBarItem1
        '
        Me.DrillDownOnChartSeriesBarItem1.Id = 33
        Me.DrillDownOnChartSeriesBarItem1.Name = "DrillDownOnChartSeriesBarItem1"
        '
        'DrillDownOnChartArgumentsBarItem1
        '
        Me.DrillDownOnChartArgumentsBarItem1.Id = 34
        Me.DrillDownOnChartArgumentsBarItem1.Name = "DrillDownOnChartArgumentsBarItem1"
        '
        'DrillDownRibbonPageGroup3
        '
        Me.DrillDownRibbonPageGroup3.ItemLinks.Add(Me.DrillDownOnPieSeriesBarItem1)
        Me.DrillDownRibbonPageGroup3.ItemLinks.Add(Me.DrillDownOnPieArgumentsBarItem1)
        Me.DrillDownRibbonPageGroup3.Name = "DrillDownRibbonPageGroup3"
        '
        'DrillDownOnPieSeriesBarItem1
        '
        Me.DrillDownOnPieSeriesBarItem1.Id = 35
        Me.DrillDownOnPieSeriesBarItem1.Name = "DrillDownOnPieSeriesBarItem1"
        '
        'DrillDownOnPieArgumentsBarItem1
        '
        Me.DrillDownOnPieArgumentsBarItem1.Id = 36
        Me.DrillDownOnPieArgumentsBarItem1.Name = "DrillDownOnPieArgumentsBarItem1"
        '
        'DrillDownRibbonPageGroup4
        '
        Me.DrillDownRibbonPageGroup4.ItemLinks.Add(Me.DrillDownBarItem1)
        Me.DrillDownRibbonPageGroup4.Name = "DrillDownRibbonPageGroup4"
        '
        'DrillDownRibbonPageGroup5
        '
        Me.DrillDownRibbonPageGroup5.ItemLinks.Add(Me.DrillDownBarItem1)
        Me.DrillDownRibbonPageGroup5.Name = "DrillDownRibbonPageGroup5"
        '
        'ContentArrangementRibbonPageGroup1
        '
        Me.ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentAutoArrangeBarItem1)
        Me.ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentArrangeInColumnsBarItem1)
        Me.ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentArrangeInRowsBarItem1)
        Me.ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentArrangementCountBarItem1)
        Me.ContentArrangementRibbonPageGroup1.Name = "ContentArrangementRibbonPageGroup1"
        '
        'LayoutAndStyleRibbonPage1
        '
        Me.LayoutAndStyleRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ContentArrangementRibbonPageGroup1, Me.PieLabelsRibbonPageGroup1, Me.PieStyleRibbonPageGroup1})
        Me.LayoutAndStyleRibbonPage1.Name = "LayoutAndStyleRibbonPage1"
        Me.LayoutAndStyleRibbonPage1.Visible = False
        '
        'ContentAutoArrangeBarItem1
        '
        Me.ContentAutoArrangeBarItem1.Id = 37
        Me.ContentAutoArrangeBarItem1.Name = "ContentAutoArrangeBarItem1"
        '
        'ContentArrangeInColumnsBarItem1
        '
        Me.ContentArrangeInColumnsBarItem1.Id = 38
        Me.ContentArrangeInColumnsBarItem1.Name = "ContentArrangeInColumnsBarItem1"
        '
        'ContentArrangeInRowsBarItem1
        '
        Me.ContentArrangeInRowsBarItem1.Id = 39
        Me.ContentArrangeInRowsBarItem1.Name = "ContentArrangeInRowsBarItem1"
        '
        'ContentArrangementCountBarItem1
        '
        Me.ContentArrangementCountBarItem1.Edit = Me.RepositoryItemSpinEdit1
        Me.ContentArrangementCountBarItem1.Id = 40
        Me.ContentArrangementCountBarItem1.Name = "ContentArrangementCountBarItem1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit1.IsFloatValue = False
        Me.RepositoryItemSpinEdit1.Mask.EditMask = "N00"
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'ContentArrangementRibbonPageGroup2
        '
        Me.ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentAutoArrangeBarItem1)
        Me.ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentArrangeInColumnsBarItem1)
        Me.ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentArrangeInRowsBarItem1)
        Me.ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentArrangementCountBarItem1)
        Me.ContentArrangementRibbonPageGroup2.Name = "ContentArrangementRibbonPageGroup2"
        '
        'LayoutAndStyleRibbonPage2
        '
        Me.LayoutAndStyleRibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ContentArrangementRibbonPageGroup2, Me.GaugeStyleRibbonPageGroup1})
        Me.LayoutAndStyleRibbonPage2.Name = "LayoutAndStyleRibbonPage2"
        Me.LayoutAndStyleRibbonPage2.Visible = False
        '
        'ContentArrangementRibbonPageGroup3
        '
        Me.ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentAutoArrangeBarItem1)
        Me.ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentArrangeInColumnsBarItem1)
        Me.ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentArrangeInRowsBarItem1)
        Me.ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentArrangementCountBarItem1)
        Me.ContentArrangementRibbonPageGroup3.Name = "ContentArrangementRibbonPageGroup3"
        '
        'LayoutAndStyleRibbonPage3
        '
        Me.LayoutAndStyleRibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ContentArrangementRibbonPageGroup3})
        Me.LayoutAndStyleRibbonPage3.Name = "LayoutAndStyleRibbonPage3"
        Me.LayoutAndStyleRibbonPage3.Visible = False
        '
        'GridCellsRibbonPageGroup1
        '
        Me.GridCellsRibbonPageGroup1.ItemLinks.Add(Me.GridHorizontalLinesBarItem1)
        Me.GridCellsRibbonPageGroup1.ItemLinks.Add(Me.GridVerticalLinesBarItem1)
        Me.GridCellsRibbonPageGroup1.ItemLinks.Add(Me.GridMergeCellsBarItem1)
        Me.GridCellsRibbonPageGroup1.ItemLinks.Add(Me.GridBandedRowsBarItem1)
        Me.GridCellsRibbonPageGroup1.ItemLinks.Add(Me.GridColumnHeadersBarItem1)
        Me.GridCellsRibbonPageGroup1.Name = "GridCellsRibbonPageGroup1"
        '
        'LayoutAndStyleRibbonPage4
        '
        Me.LayoutAndStyleRibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GridCellsRibbonPageGroup1})
        Me.LayoutAndStyleRibbonPage4.Name = "LayoutAndStyleRibbonPage4"
        Me.LayoutAndStyleRibbonPage4.Visible = False
        '
        'GridHorizontalLinesBarItem1
        '
        Me.GridHorizontalLinesBarItem1.Id = 41
        Me.GridHorizontalLinesBarItem1.Name = "GridHorizontalLinesBarItem1"
        '
        'GridVerticalLinesBarItem1
        '
        Me.GridVerticalLinesBarItem1.Id = 42
        Me.GridVerticalLinesBarItem1.Name = "GridVerticalLinesBarItem1"
        '
        'GridMergeCellsBarItem1
        '
        Me.GridMergeCellsBarItem1.Id = 43
        Me.GridMergeCellsBarItem1.Name = "GridMergeCellsBarItem1"
        '
        'GridBandedRowsBarItem1
        '
        Me.GridBandedRowsBarItem1.Id = 44
        Me.GridBandedRowsBarItem1.Name = "GridBandedRowsBarItem1"
        '
        'GridColumnHeadersBarItem1
        '
        Me.GridColumnHeadersBarItem1.Id = 45
        Me.GridColumnHeadersBarItem1.Name = "GridColumnHeadersBarItem1"
        '
        'ChartLayoutPageGroup1
        '
        Me.ChartLayoutPageGroup1.ItemLinks.Add(Me.ChartRotateBarItem1)
        Me.ChartLayoutPageGroup1.ItemLinks.Add(Me.ChartShowLegendBarItem1)
        Me.ChartLayoutPageGroup1.ItemLinks.Add(Me.ChartYAxisSettingsBarItem1)
        Me.ChartLayoutPageGroup1.Name = "ChartLayoutPageGroup1"
        '
        'ChartLayoutAndStyleRibbonPage1
        '
        Me.ChartLayoutAndStyleRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ChartLayoutPageGroup1, Me.ChartStylePageGroup1})
        Me.ChartLayoutAndStyleRibbonPage1.Name = "ChartLayoutAndStyleRibbonPage1"
        Me.ChartLayoutAndStyleRibbonPage1.Visible = False
        '
        'ChartRotateBarItem1
        '
        Me.ChartRotateBarItem1.Id = 46
        Me.ChartRotateBarItem1.Name = "ChartRotateBarItem1"
        '
        'ChartShowLegendBarItem1
        '
        Me.ChartShowLegendBarItem1.Id = 47
        Me.ChartShowLegendBarItem1.Name = "ChartShowLegendBarItem1"
        '
        'ChartYAxisSettingsBarItem1
        '
        Me.ChartYAxisSettingsBarItem1.Id = 48
        Me.ChartYAxisSettingsBarItem1.Name = "ChartYAxisSettingsBarItem1"
        '
        'ChartStylePageGroup1
        '
        Me.ChartStylePageGroup1.ItemLinks.Add(Me.GalleryChartSeriesTypeItem1)
        Me.ChartStylePageGroup1.Name = "ChartStylePageGroup1"
        '
        'GalleryChartSeriesTypeItem1
        '
        GalleryItemGroup5.Caption = "Bar"
        ChartSeriesTypeGalleryItem1.Hint = "Bar"
        ChartSeriesTypeGalleryItem1.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem1.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem1.SeriesTypeCaption = "Bar"
        ChartSeriesTypeGalleryItem2.Hint = "Stacked Bar"
        ChartSeriesTypeGalleryItem2.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem2.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem2.SeriesTypeCaption = "Stacked Bar"
        ChartSeriesTypeGalleryItem3.Hint = "Full-Stacked Bar"
        ChartSeriesTypeGalleryItem3.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem3.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem3.SeriesTypeCaption = "Full-Stacked Bar"
        GalleryItemGroup5.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem1, ChartSeriesTypeGalleryItem2, ChartSeriesTypeGalleryItem3})
        GalleryItemGroup6.Caption = "Point / Line"
        ChartSeriesTypeGalleryItem4.Hint = "Point"
        ChartSeriesTypeGalleryItem4.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem4.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem4.SeriesTypeCaption = "Point"
        ChartSeriesTypeGalleryItem5.Hint = "Line"
        ChartSeriesTypeGalleryItem5.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem5.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem5.SeriesTypeCaption = "Line"
        ChartSeriesTypeGalleryItem6.Hint = "Stacked Line"
        ChartSeriesTypeGalleryItem6.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem6.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem6.SeriesTypeCaption = "Stacked Line"
        ChartSeriesTypeGalleryItem7.Hint = "Full-Stacked Line"
        ChartSeriesTypeGalleryItem7.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem7.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem7.SeriesTypeCaption = "Full-Stacked Line"
        ChartSeriesTypeGalleryItem8.Hint = "Step Line"
        ChartSeriesTypeGalleryItem8.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem8.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem8.SeriesTypeCaption = "Step Line"
        ChartSeriesTypeGalleryItem9.Hint = "Spline"
        ChartSeriesTypeGalleryItem9.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem9.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem9.SeriesTypeCaption = "Spline"
        GalleryItemGroup6.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem4, ChartSeriesTypeGalleryItem5, ChartSeriesTypeGalleryItem6, ChartSeriesTypeGalleryItem7, ChartSeriesTypeGalleryItem8, ChartSeriesTypeGalleryItem9})
        GalleryItemGroup7.Caption = "Area"
        ChartSeriesTypeGalleryItem10.Hint = "Area"
        ChartSeriesTypeGalleryItem10.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem10.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem10.SeriesTypeCaption = "Area"
        ChartSeriesTypeGalleryItem11.Hint = "Stacked Area"
        ChartSeriesTypeGalleryItem11.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem11.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem11.SeriesTypeCaption = "Stacked Area"
        ChartSeriesTypeGalleryItem12.Hint = "Full-Stacked Area"
        ChartSeriesTypeGalleryItem12.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem12.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem12.SeriesTypeCaption = "Full-Stacked Area"
        ChartSeriesTypeGalleryItem13.Hint = "Step Area"
        ChartSeriesTypeGalleryItem13.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem13.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem13.SeriesTypeCaption = "Step Area"
        ChartSeriesTypeGalleryItem14.Hint = "Spline Area"
        ChartSeriesTypeGalleryItem14.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem14.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem14.SeriesTypeCaption = "Spline Area"
        ChartSeriesTypeGalleryItem15.Hint = "Stacked Spline Area"
        ChartSeriesTypeGalleryItem15.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem15.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem15.SeriesTypeCaption = "Stacked Spline Area"
        ChartSeriesTypeGalleryItem16.Hint = "Full-Stacked Spline Area"
        ChartSeriesTypeGalleryItem16.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem16.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem16.SeriesTypeCaption = "Full-Stacked Spline Area"
        GalleryItemGroup7.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem10, ChartSeriesTypeGalleryItem11, ChartSeriesTypeGalleryItem12, ChartSeriesTypeGalleryItem13, ChartSeriesTypeGalleryItem14, ChartSeriesTypeGalleryItem15, ChartSeriesTypeGalleryItem16})
        GalleryItemGroup8.Caption = "Range"
        ChartSeriesTypeGalleryItem17.Hint = "Range Bar Side-by-Side"
        ChartSeriesTypeGalleryItem17.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem17.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem17.SeriesTypeCaption = "Range Bar Side-by-Side"
        ChartSeriesTypeGalleryItem18.Hint = "Range Area"
        ChartSeriesTypeGalleryItem18.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem18.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem18.SeriesTypeCaption = "Range Area"
        GalleryItemGroup8.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem17, ChartSeriesTypeGalleryItem18})
        GalleryItemGroup9.Caption = "Bubble"
        ChartSeriesTypeGalleryItem19.Hint = "Bubble"
        ChartSeriesTypeGalleryItem19.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem19.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem19.SeriesTypeCaption = "Bubble"
        GalleryItemGroup9.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem19})
        GalleryItemGroup10.Caption = "Financial"
        ChartSeriesTypeGalleryItem20.Hint = "High-Low-Close"
        ChartSeriesTypeGalleryItem20.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem20.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem20.SeriesTypeCaption = "High-Low-Close"
        ChartSeriesTypeGalleryItem21.Hint = "Open-High-Low-Close (Candle Stick)"
        ChartSeriesTypeGalleryItem21.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem21.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem21.SeriesTypeCaption = "Open-High-Low-Close (Candle Stick)"
        ChartSeriesTypeGalleryItem22.Hint = "Open-High-Low-Close (Stock)"
        ChartSeriesTypeGalleryItem22.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem22.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem22.SeriesTypeCaption = "Open-High-Low-Close (Stock)"
        GalleryItemGroup10.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem20, ChartSeriesTypeGalleryItem21, ChartSeriesTypeGalleryItem22})
        Me.GalleryChartSeriesTypeItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup5, GalleryItemGroup6, GalleryItemGroup7, GalleryItemGroup8, GalleryItemGroup9, GalleryItemGroup10})
        Me.GalleryChartSeriesTypeItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryChartSeriesTypeItem1.Gallery.RowCount = 8
        Me.GalleryChartSeriesTypeItem1.Id = 49
        Me.GalleryChartSeriesTypeItem1.Name = "GalleryChartSeriesTypeItem1"
        '
        'PieLabelsRibbonPageGroup1
        '
        Me.PieLabelsRibbonPageGroup1.ItemLinks.Add(Me.PieLabelsDataLabelsBarItem1)
        Me.PieLabelsRibbonPageGroup1.ItemLinks.Add(Me.PieTooltipsBarItem1)
        Me.PieLabelsRibbonPageGroup1.Name = "PieLabelsRibbonPageGroup1"
        '
        'PieLabelsDataLabelsBarItem1
        '
        Me.PieLabelsDataLabelsBarItem1.Id = 50
        Me.PieLabelsDataLabelsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentAndValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsValueAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1)})
        Me.PieLabelsDataLabelsBarItem1.Name = "PieLabelsDataLabelsBarItem1"
        Me.PieLabelsDataLabelsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'PieLabelsDataLabelsNoneBarItem1
        '
        Me.PieLabelsDataLabelsNoneBarItem1.Id = 51
        Me.PieLabelsDataLabelsNoneBarItem1.Name = "PieLabelsDataLabelsNoneBarItem1"
        '
        'PieLabelsDataLabelArgumentBarItem1
        '
        Me.PieLabelsDataLabelArgumentBarItem1.Id = 52
        Me.PieLabelsDataLabelArgumentBarItem1.Name = "PieLabelsDataLabelArgumentBarItem1"
        '
        'PieLabelsDataLabelsValueBarItem1
        '
        Me.PieLabelsDataLabelsValueBarItem1.Id = 53
        Me.PieLabelsDataLabelsValueBarItem1.Name = "PieLabelsDataLabelsValueBarItem1"
        '
        'PieLabelsDataLabelsArgumentAndValueBarItem1
        '
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1.Id = 54
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1.Name = "PieLabelsDataLabelsArgumentAndValueBarItem1"
        '
        'PieLabelsDataLabelsPercentBarItem1
        '
        Me.PieLabelsDataLabelsPercentBarItem1.Id = 55
        Me.PieLabelsDataLabelsPercentBarItem1.Name = "PieLabelsDataLabelsPercentBarItem1"
        '
        'PieLabelsDataLabelsValueAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsValueAndPercentBarItem1.Id = 56
        Me.PieLabelsDataLabelsValueAndPercentBarItem1.Name = "PieLabelsDataLabelsValueAndPercentBarItem1"
        '
        'PieLabelsDataLabelsArgumentAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1.Id = 57
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1.Name = "PieLabelsDataLabelsArgumentAndPercentBarItem1"
        '
        'PieLabelsDataLabelsArgumentValueAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1.Id = 58
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1.Name = "PieLabelsDataLabelsArgumentValueAndPercentBarItem1"
        '
        'PieTooltipsBarItem1
        '
        Me.PieTooltipsBarItem1.Id = 59
        Me.PieTooltipsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentAndValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsValueAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1)})
        Me.PieTooltipsBarItem1.Name = "PieTooltipsBarItem1"
        Me.PieTooltipsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'PieLabelsTooltipsNoneBarItem1
        '
        Me.PieLabelsTooltipsNoneBarItem1.Id = 60
        Me.PieLabelsTooltipsNoneBarItem1.Name = "PieLabelsTooltipsNoneBarItem1"
        '
        'PieLabelsTooltipsArgumentBarItem1
        '
        Me.PieLabelsTooltipsArgumentBarItem1.Id = 61
        Me.PieLabelsTooltipsArgumentBarItem1.Name = "PieLabelsTooltipsArgumentBarItem1"
        '
        'PieLabelsTooltipsValueBarItem1
        '
        Me.PieLabelsTooltipsValueBarItem1.Id = 62
        Me.PieLabelsTooltipsValueBarItem1.Name = "PieLabelsTooltipsValueBarItem1"
        '
        'PieLabelsTooltipsArgumentAndValueBarItem1
        '
        Me.PieLabelsTooltipsArgumentAndValueBarItem1.Id = 63
        Me.PieLabelsTooltipsArgumentAndValueBarItem1.Name = "PieLabelsTooltipsArgumentAndValueBarItem1"
        '
        'PieLabelsTooltipsPercentBarItem1
        '
        Me.PieLabelsTooltipsPercentBarItem1.Id = 64
        Me.PieLabelsTooltipsPercentBarItem1.Name = "PieLabelsTooltipsPercentBarItem1"
        '
        'PieLabelsTooltipsValueAndPercentBarItem1
        '
        Me.PieLabelsTooltipsValueAndPercentBarItem1.Id = 65
        Me.PieLabelsTooltipsValueAndPercentBarItem1.Name = "PieLabelsTooltipsValueAndPercentBarItem1"
        '
        'PieLabelsTooltipsArgumentAndPercentBarItem1
        '
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1.Id = 66
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1.Name = "PieLabelsTooltipsArgumentAndPercentBarItem1"
        '
        'PieLabelsTooltipsArgumentValueAndPercentBarItem1
        '
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1.Id = 67
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1.Name = "PieLabelsTooltipsArgumentValueAndPercentBarItem1"
        '
        'PieStyleRibbonPageGroup1
        '
        Me.PieStyleRibbonPageGroup1.ItemLinks.Add(Me.PieStylePieBarItem1)
        Me.PieStyleRibbonPageGroup1.ItemLinks.Add(Me.PieStyleDonutBarItem1)
        Me.PieStyleRibbonPageGroup1.Name = "PieStyleRibbonPageGroup1"
        '
        'PieStylePieBarItem1
        '
        Me.PieStylePieBarItem1.Id = 68
        Me.PieStylePieBarItem1.Name = "PieStylePieBarItem1"
        '
        'PieStyleDonutBarItem1
        '
        Me.PieStyleDonutBarItem1.Id = 69
        Me.PieStyleDonutBarItem1.Name = "PieStyleDonutBarItem1"
        '
        'GaugeStyleRibbonPageGroup1
        '
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleFullCircularBarItem1)
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleHalfCircularBarItem1)
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleLeftQuarterCircularBarItem1)
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleRightQuarterCircularBarItem1)
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleThreeForthCircularBarItem1)
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleLinearHorizontalBarItem1)
        Me.GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleLinearVerticalBarItem1)
        Me.GaugeStyleRibbonPageGroup1.Name = "GaugeStyleRibbonPageGroup1"
        '
        'GaugeStyleFullCircularBarItem1
        '
        Me.GaugeStyleFullCircularBarItem1.Id = 70
        Me.GaugeStyleFullCircularBarItem1.Name = "GaugeStyleFullCircularBarItem1"
        '
        'GaugeStyleHalfCircularBarItem1
        '
        Me.GaugeStyleHalfCircularBarItem1.Id = 71
        Me.GaugeStyleHalfCircularBarItem1.Name = "GaugeStyleHalfCircularBarItem1"
        '
        'GaugeStyleLeftQuarterCircularBarItem1
        '
        Me.GaugeStyleLeftQuarterCircularBarItem1.Id = 72
        Me.GaugeStyleLeftQuarterCircularBarItem1.Name = "GaugeStyleLeftQuarterCircularBarItem1"
        '
        'GaugeStyleRightQuarterCircularBarItem1
        '
        Me.GaugeStyleRightQuarterCircularBarItem1.Id = 73
        Me.GaugeStyleRightQuarterCircularBarItem1.Name = "GaugeStyleRightQuarterCircularBarItem1"
        '
        'GaugeStyleThreeForthCircularBarItem1
        '
        Me.GaugeStyleThreeForthCircularBarItem1.Id = 74
        Me.GaugeStyleThreeForthCircularBarItem1.Name = "GaugeStyleThreeForthCircularBarItem1"
        '
        'GaugeStyleLinearHorizontalBarItem1
        '
        Me.GaugeStyleLinearHorizontalBarItem1.Id = 75
        Me.GaugeStyleLinearHorizontalBarItem1.Name = "GaugeStyleLinearHorizontalBarItem1"
        '
        'GaugeStyleLinearVerticalBarItem1
        '
        Me.GaugeStyleLinearVerticalBarItem1.Id = 76
        Me.GaugeStyleLinearVerticalBarItem1.Name = "GaugeStyleLinearVerticalBarItem1"
        '
        'ImageOpenRibbonPageGroup1
        '
        Me.ImageOpenRibbonPageGroup1.ItemLinks.Add(Me.ImageLoadBarItem1)
        Me.ImageOpenRibbonPageGroup1.ItemLinks.Add(Me.ImageImportBarItem1)
        Me.ImageOpenRibbonPageGroup1.Name = "ImageOpenRibbonPageGroup1"
        '
        'ImageOptionsRibbonPage1
        '
        Me.ImageOptionsRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ImageOpenRibbonPageGroup1, Me.ImageSizeModeRibbonPageGroup1, Me.ImageAlignmentRibbonPageGroup1})
        Me.ImageOptionsRibbonPage1.Name = "ImageOptionsRibbonPage1"
        Me.ImageOptionsRibbonPage1.Visible = False
        '
        'ImageToolsRibbonPageCategory1
        '
        Me.ImageToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.ImageToolsRibbonPageCategory1.Name = "ImageToolsRibbonPageCategory1"
        Me.ImageToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ImageOptionsRibbonPage1})
        Me.ImageToolsRibbonPageCategory1.Visible = False
        '
        'ImageLoadBarItem1
        '
        Me.ImageLoadBarItem1.Id = 77
        Me.ImageLoadBarItem1.Name = "ImageLoadBarItem1"
        '
        'ImageImportBarItem1
        '
        Me.ImageImportBarItem1.Id = 78
        Me.ImageImportBarItem1.Name = "ImageImportBarItem1"
        '
        'ImageSizeModeRibbonPageGroup1
        '
        Me.ImageSizeModeRibbonPageGroup1.ItemLinks.Add(Me.ImageSizeModeClipBarItem1)
        Me.ImageSizeModeRibbonPageGroup1.ItemLinks.Add(Me.ImageSizeModeStretchBarItem1)
        Me.ImageSizeModeRibbonPageGroup1.ItemLinks.Add(Me.ImageSizeModeSqueezeBarItem1)
        Me.ImageSizeModeRibbonPageGroup1.ItemLinks.Add(Me.ImageSizeModeZoomBarItem1)
        Me.ImageSizeModeRibbonPageGroup1.Name = "ImageSizeModeRibbonPageGroup1"
        '
        'ImageSizeModeClipBarItem1
        '
        Me.ImageSizeModeClipBarItem1.Id = 79
        Me.ImageSizeModeClipBarItem1.Name = "ImageSizeModeClipBarItem1"
        '
        'ImageSizeModeStretchBarItem1
        '
        Me.ImageSizeModeStretchBarItem1.Id = 80
        Me.ImageSizeModeStretchBarItem1.Name = "ImageSizeModeStretchBarItem1"
        '
        'ImageSizeModeSqueezeBarItem1
        '
        Me.ImageSizeModeSqueezeBarItem1.Id = 81
        Me.ImageSizeModeSqueezeBarItem1.Name = "ImageSizeModeSqueezeBarItem1"
        '
        'ImageSizeModeZoomBarItem1
        '
        Me.ImageSizeModeZoomBarItem1.Id = 82
        Me.ImageSizeModeZoomBarItem1.Name = "ImageSizeModeZoomBarItem1"
        '
        'ImageAlignmentRibbonPageGroup1
        '
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentTopLeftBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentCenterLeftBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentBottomLeftBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentTopCenterBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentCenterCenterBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentBottomCenterBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentTopRightBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentCenterRightBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ImageAlignmentBottomRightBarItem1)
        Me.ImageAlignmentRibbonPageGroup1.Name = "ImageAlignmentRibbonPageGroup1"
        '
        'ImageAlignmentTopLeftBarItem1
        '
        Me.ImageAlignmentTopLeftBarItem1.Id = 83
        Me.ImageAlignmentTopLeftBarItem1.Name = "ImageAlignmentTopLeftBarItem1"
        Me.ImageAlignmentTopLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterLeftBarItem1
        '
        Me.ImageAlignmentCenterLeftBarItem1.Id = 84
        Me.ImageAlignmentCenterLeftBarItem1.Name = "ImageAlignmentCenterLeftBarItem1"
        Me.ImageAlignmentCenterLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomLeftBarItem1
        '
        Me.ImageAlignmentBottomLeftBarItem1.Id = 85
        Me.ImageAlignmentBottomLeftBarItem1.Name = "ImageAlignmentBottomLeftBarItem1"
        Me.ImageAlignmentBottomLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentTopCenterBarItem1
        '
        Me.ImageAlignmentTopCenterBarItem1.Id = 86
        Me.ImageAlignmentTopCenterBarItem1.Name = "ImageAlignmentTopCenterBarItem1"
        Me.ImageAlignmentTopCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterCenterBarItem1
        '
        Me.ImageAlignmentCenterCenterBarItem1.Id = 87
        Me.ImageAlignmentCenterCenterBarItem1.Name = "ImageAlignmentCenterCenterBarItem1"
        Me.ImageAlignmentCenterCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomCenterBarItem1
        '
        Me.ImageAlignmentBottomCenterBarItem1.Id = 88
        Me.ImageAlignmentBottomCenterBarItem1.Name = "ImageAlignmentBottomCenterBarItem1"
        Me.ImageAlignmentBottomCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentTopRightBarItem1
        '
        Me.ImageAlignmentTopRightBarItem1.Id = 89
        Me.ImageAlignmentTopRightBarItem1.Name = "ImageAlignmentTopRightBarItem1"
        Me.ImageAlignmentTopRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterRightBarItem1
        '
        Me.ImageAlignmentCenterRightBarItem1.Id = 90
        Me.ImageAlignmentCenterRightBarItem1.Name = "ImageAlignmentCenterRightBarItem1"
        Me.ImageAlignmentCenterRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomRightBarItem1
        '
        Me.ImageAlignmentBottomRightBarItem1.Id = 91
        Me.ImageAlignmentBottomRightBarItem1.Name = "ImageAlignmentBottomRightBarItem1"
        Me.ImageAlignmentBottomRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'TextBoxSettingsRibbonPageGroup1
        '
        Me.TextBoxSettingsRibbonPageGroup1.ItemLinks.Add(Me.TextBoxEditTextBarItem1)
        Me.TextBoxSettingsRibbonPageGroup1.Name = "TextBoxSettingsRibbonPageGroup1"
        '
        'TextBoxFormatRibbonPage1
        '
        Me.TextBoxFormatRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TextBoxSettingsRibbonPageGroup1})
        Me.TextBoxFormatRibbonPage1.Name = "TextBoxFormatRibbonPage1"
        Me.TextBoxFormatRibbonPage1.Visible = False
        '
        'TextBoxToolsRibbonPageCategory1
        '
        Me.TextBoxToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.TextBoxToolsRibbonPageCategory1.Name = "TextBoxToolsRibbonPageCategory1"
        Me.TextBoxToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TextBoxFormatRibbonPage1})
        Me.TextBoxToolsRibbonPageCategory1.Visible = False
        '
        'TextBoxEditTextBarItem1
        '
        Me.TextBoxEditTextBarItem1.Id = 92
        Me.TextBoxEditTextBarItem1.Name = "TextBoxEditTextBarItem1"
        '
        'RangeFilterSeriesTypeRibbonPageGroup1
        '
        Me.RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterLineSeriesTypeBarItem1)
        Me.RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterStackedLineSeriesTypeBarItem1)
        Me.RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterFullStackedLineSeriesTypeBarItem1)
        Me.RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterAreaSeriesTypeBarItem1)
        Me.RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterStackedAreaSeriesTypeBarItem1)
        Me.RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterFullStackedAreaSeriesTypeBarItem1)
        Me.RangeFilterSeriesTypeRibbonPageGroup1.Name = "RangeFilterSeriesTypeRibbonPageGroup1"
        '
        'RangeFilterStyleRibbonPage1
        '
        Me.RangeFilterStyleRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RangeFilterSeriesTypeRibbonPageGroup1})
        Me.RangeFilterStyleRibbonPage1.Name = "RangeFilterStyleRibbonPage1"
        Me.RangeFilterStyleRibbonPage1.Visible = False
        '
        'RangeFilterLineSeriesTypeBarItem1
        '
        Me.RangeFilterLineSeriesTypeBarItem1.Id = 93
        Me.RangeFilterLineSeriesTypeBarItem1.Name = "RangeFilterLineSeriesTypeBarItem1"
        '
        'RangeFilterStackedLineSeriesTypeBarItem1
        '
        Me.RangeFilterStackedLineSeriesTypeBarItem1.Id = 94
        Me.RangeFilterStackedLineSeriesTypeBarItem1.Name = "RangeFilterStackedLineSeriesTypeBarItem1"
        '
        'RangeFilterFullStackedLineSeriesTypeBarItem1
        '
        Me.RangeFilterFullStackedLineSeriesTypeBarItem1.Id = 95
        Me.RangeFilterFullStackedLineSeriesTypeBarItem1.Name = "RangeFilterFullStackedLineSeriesTypeBarItem1"
        '
        'RangeFilterAreaSeriesTypeBarItem1
        '
        Me.RangeFilterAreaSeriesTypeBarItem1.Id = 96
        Me.RangeFilterAreaSeriesTypeBarItem1.Name = "RangeFilterAreaSeriesTypeBarItem1"
        '
        'RangeFilterStackedAreaSeriesTypeBarItem1
        '
        Me.RangeFilterStackedAreaSeriesTypeBarItem1.Id = 97
        Me.RangeFilterStackedAreaSeriesTypeBarItem1.Name = "RangeFilterStackedAreaSeriesTypeBarItem1"
        '
        'RangeFilterFullStackedAreaSeriesTypeBarItem1
        '
        Me.RangeFilterFullStackedAreaSeriesTypeBarItem1.Id = 98
        Me.RangeFilterFullStackedAreaSeriesTypeBarItem1.Name = "RangeFilterFullStackedAreaSeriesTypeBarItem1"
        '
        'QuickAccessHistoryRibbonPageGroup1
        '
        Me.QuickAccessHistoryRibbonPageGroup1.ItemLinks.Add(Me.QuickAccessUndoBarItem1)
        Me.QuickAccessHistoryRibbonPageGroup1.ItemLinks.Add(Me.QuickAccessRedoBarItem1)
        Me.QuickAccessHistoryRibbonPageGroup1.Name = "QuickAccessHistoryRibbonPageGroup1"
        Me.QuickAccessHistoryRibbonPageGroup1.Visible = False
        '
        'QuickAccessUndoBarItem1
        '
        Me.QuickAccessUndoBarItem1.Id = 99
        Me.QuickAccessUndoBarItem1.Name = "QuickAccessUndoBarItem1"
        '
        'QuickAccessRedoBarItem1
        '
        Me.QuickAccessRedoBarItem1.Id = 100
        Me.QuickAccessRedoBarItem1.Name = "QuickAccessRedoBarItem1"
        '
        'DashboardDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 578)
        Me.Controls.Add(Me.DashboardDesigner1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.DashboardBackstageViewControl1)
        Me.Name = "DashboardDesigner"
        Me.Text = "Dashboard Designer"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DashboardBackstageViewControl1.ResumeLayout(False)
        CType(Me.DashboardBarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageViewClientControl1.ResumeLayout(False)
        CType(Me.DashboardBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
