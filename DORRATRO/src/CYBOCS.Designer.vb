Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CYBOCS
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim XYDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PointSeriesLabel1 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 2, 0, 0, 0, 0), New Object() {23.0R})
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 9, 0, 0, 0, 0), New Object() {27.0R})
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 16, 0, 0, 0, 0), New Object() {19.0R})
        Dim SeriesPoint4 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 23, 0, 0, 0, 0), New Object() {17.0R})
        Dim LineSeriesView1 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PointSeriesLabel2 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim SeriesPoint5 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 2, 0, 0, 0, 0), New Object() {26.0R})
        Dim SeriesPoint6 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 9, 0, 0, 0, 0), New Object() {25.0R})
        Dim SeriesPoint7 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 16, 0, 0, 0, 0), New Object() {21.0R})
        Dim SeriesPoint8 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(New Date(2008, 1, 23, 0, 0, 0, 0), New Object() {19.0R})
        Dim LineSeriesView2 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim PointSeriesLabel3 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim LineSeriesView3 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim ChartTitle1 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CYBOCS))
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnCopy = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCompulsion = New DevExpress.XtraEditors.SpinEdit()
        Me.txtObsession = New DevExpress.XtraEditors.SpinEdit()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCYBOCSScores = New DevExpress.XtraEditors.TextEdit()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.txtTotalScore = New DevExpress.XtraEditors.SpinEdit()
        Me.rbCYBOCS2 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS3 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS1 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS4 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS5 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS6 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS7 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS8 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS9 = New DORRATRO.rbYBOCS()
        Me.rbCYBOCS10 = New DORRATRO.rbYBOCS()
        Me.LayoutControlItem88 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnPrintLayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem89 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.btnRefreshLayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.btnCopyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtCompulsion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObsession.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCYBOCSScores.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XYDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalScore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPrintLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRefreshLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCopyLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnCopy)
        Me.LayoutControl1.Controls.Add(Me.txtCompulsion)
        Me.LayoutControl1.Controls.Add(Me.txtObsession)
        Me.LayoutControl1.Controls.Add(Me.btnRefresh)
        Me.LayoutControl1.Controls.Add(Me.txtCYBOCSScores)
        Me.LayoutControl1.Controls.Add(Me.ChartControl1)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.txtTotalScore)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS2)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS3)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS1)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS4)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS5)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS6)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS7)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS8)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS9)
        Me.LayoutControl1.Controls.Add(Me.rbCYBOCS10)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem88})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1017, 595)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnCopy
        '
        Me.btnCopy.Image = My.Resources.Resources.copy_16
        Me.btnCopy.Location = New System.Drawing.Point(212, 550)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(96, 33)
        Me.btnCopy.StyleController = Me.LayoutControl1
        Me.btnCopy.TabIndex = 67
        Me.btnCopy.Text = "Copy Chart"
        '
        'txtCompulsion
        '
        Me.txtCompulsion.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCompulsion.Location = New System.Drawing.Point(878, 476)
        Me.txtCompulsion.Name = "txtCompulsion"
        Me.txtCompulsion.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompulsion.Properties.Appearance.Options.UseFont = True
        Me.txtCompulsion.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCompulsion.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCompulsion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, False)})
        Me.txtCompulsion.Properties.DisplayFormat.FormatString = "n0"
        Me.txtCompulsion.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCompulsion.Properties.IsFloatValue = False
        Me.txtCompulsion.Properties.Mask.EditMask = "n0"
        Me.txtCompulsion.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtCompulsion.Properties.ReadOnly = True
        Me.txtCompulsion.Size = New System.Drawing.Size(115, 26)
        Me.txtCompulsion.StyleController = Me.LayoutControl1
        Me.txtCompulsion.TabIndex = 25
        '
        'txtObsession
        '
        Me.txtObsession.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtObsession.Location = New System.Drawing.Point(867, 246)
        Me.txtObsession.Name = "txtObsession"
        Me.txtObsession.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsession.Properties.Appearance.Options.UseFont = True
        Me.txtObsession.Properties.Appearance.Options.UseTextOptions = True
        Me.txtObsession.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtObsession.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, False)})
        Me.txtObsession.Properties.DisplayFormat.FormatString = "n0"
        Me.txtObsession.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtObsession.Properties.IsFloatValue = False
        Me.txtObsession.Properties.Mask.EditMask = "n0"
        Me.txtObsession.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtObsession.Properties.ReadOnly = True
        Me.txtObsession.Size = New System.Drawing.Size(126, 26)
        Me.txtObsession.StyleController = Me.LayoutControl1
        Me.txtObsession.TabIndex = 25
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(112, 550)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(96, 33)
        Me.btnRefresh.StyleController = Me.LayoutControl1
        Me.btnRefresh.TabIndex = 66
        Me.btnRefresh.Text = "Refresh"
        '
        'txtCYBOCSScores
        '
        Me.txtCYBOCSScores.Location = New System.Drawing.Point(113, 499)
        Me.txtCYBOCSScores.Name = "txtCYBOCSScores"
        Me.txtCYBOCSScores.Size = New System.Drawing.Size(175, 20)
        Me.txtCYBOCSScores.StyleController = Me.LayoutControl1
        Me.txtCYBOCSScores.TabIndex = 42
        '
        'ChartControl1
        '
        XYDiagram1.AxisX.GridLines.Visible = True
        XYDiagram1.AxisX.Label.Angle = 45
        XYDiagram1.AxisX.Label.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.[True]
        XYDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XYDiagram1.AxisX.Range.SideMarginsEnabled = True
        XYDiagram1.AxisX.Tickmarks.Visible = False
        XYDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XYDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XYDiagram1.AxisY.Range.SideMarginsEnabled = True
        XYDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl1.Diagram = XYDiagram1
        Me.ChartControl1.Location = New System.Drawing.Point(24, 46)
        Me.ChartControl1.Name = "ChartControl1"
        PointSeriesLabel1.LineVisible = True
        Series1.Label = PointSeriesLabel1
        Series1.LegendText = "Depression"
        Series1.Name = "Depression"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2, SeriesPoint3, SeriesPoint4})
        Series1.View = LineSeriesView1
        PointSeriesLabel2.LineVisible = True
        Series2.Label = PointSeriesLabel2
        Series2.LegendText = "Anxiety"
        Series2.Name = "Anxiety"
        Series2.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint5, SeriesPoint6, SeriesPoint7, SeriesPoint8})
        Series2.View = LineSeriesView2
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2}
        PointSeriesLabel3.LineVisible = True
        Me.ChartControl1.SeriesTemplate.Label = PointSeriesLabel3
        Me.ChartControl1.SeriesTemplate.View = LineSeriesView3
        Me.ChartControl1.Size = New System.Drawing.Size(969, 488)
        Me.ChartControl1.TabIndex = 64
        ChartTitle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        ChartTitle1.Text = "CY-BOCS History"
        Me.ChartControl1.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle1})
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(12, 550)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(96, 33)
        Me.btnPrint.StyleController = Me.LayoutControl1
        Me.btnPrint.TabIndex = 25
        Me.btnPrint.Text = "Print Preview"
        '
        'txtTotalScore
        '
        Me.txtTotalScore.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalScore.Location = New System.Drawing.Point(919, 550)
        Me.txtTotalScore.Name = "txtTotalScore"
        Me.txtTotalScore.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalScore.Properties.Appearance.Options.UseFont = True
        Me.txtTotalScore.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalScore.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTotalScore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, False)})
        Me.txtTotalScore.Properties.DisplayFormat.FormatString = "n0"
        Me.txtTotalScore.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalScore.Properties.IsFloatValue = False
        Me.txtTotalScore.Properties.Mask.EditMask = "n0"
        Me.txtTotalScore.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalScore.Properties.ReadOnly = True
        Me.txtTotalScore.Size = New System.Drawing.Size(86, 26)
        Me.txtTotalScore.StyleController = Me.LayoutControl1
        Me.txtTotalScore.TabIndex = 24
        '
        'rbCYBOCS2
        '
        Me.rbCYBOCS2.Location = New System.Drawing.Point(304, 86)
        Me.rbCYBOCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS2.Name = "rbCYBOCS2"
        Me.rbCYBOCS2.Size = New System.Drawing.Size(689, 36)
        ToolTipTitleItem17.Text = "Question 2:"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = resources.GetString("ToolTipItem1.Text")
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS2, SuperToolTip9)
        Me.rbCYBOCS2.TabIndex = 26
        Me.rbCYBOCS2.Tag = ""
        '
        'rbCYBOCS3
        '
        Me.rbCYBOCS3.Location = New System.Drawing.Point(304, 126)
        Me.rbCYBOCS3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS3.Name = "rbCYBOCS3"
        Me.rbCYBOCS3.Size = New System.Drawing.Size(689, 36)
        ToolTipTitleItem18.Text = "Question 3:"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = resources.GetString("ToolTipItem2.Text")
        SuperToolTip10.Items.Add(ToolTipTitleItem18)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS3, SuperToolTip10)
        Me.rbCYBOCS3.TabIndex = 26
        Me.rbCYBOCS3.Tag = "D"
        '
        'rbCYBOCS1
        '
        Me.rbCYBOCS1.Location = New System.Drawing.Point(304, 46)
        Me.rbCYBOCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS1.Name = "rbCYBOCS1"
        Me.rbCYBOCS1.Size = New System.Drawing.Size(689, 36)
        ToolTipTitleItem19.Appearance.Image = My.Resources.Resources.information
        ToolTipTitleItem19.Appearance.Options.UseImage = True
        ToolTipTitleItem19.Image = My.Resources.Resources.information
        ToolTipTitleItem19.Text = "Question 1:"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = resources.GetString("ToolTipItem3.Text")
        SuperToolTip11.Items.Add(ToolTipTitleItem19)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS1, SuperToolTip11)
        Me.rbCYBOCS1.TabIndex = 26
        Me.rbCYBOCS1.Tag = ""
        '
        'rbCYBOCS4
        '
        Me.rbCYBOCS4.Location = New System.Drawing.Point(304, 166)
        Me.rbCYBOCS4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS4.Name = "rbCYBOCS4"
        Me.rbCYBOCS4.Size = New System.Drawing.Size(689, 36)
        ToolTipTitleItem20.Text = "Question 4:"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = resources.GetString("ToolTipItem4.Text")
        SuperToolTip12.Items.Add(ToolTipTitleItem20)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS4, SuperToolTip12)
        Me.rbCYBOCS4.TabIndex = 26
        Me.rbCYBOCS4.Tag = ""
        '
        'rbCYBOCS5
        '
        Me.rbCYBOCS5.Location = New System.Drawing.Point(304, 206)
        Me.rbCYBOCS5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS5.Name = "rbCYBOCS5"
        Me.rbCYBOCS5.Size = New System.Drawing.Size(689, 36)
        ToolTipTitleItem21.Text = "Question 5:"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = resources.GetString("ToolTipItem5.Text")
        SuperToolTip13.Items.Add(ToolTipTitleItem21)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS5, SuperToolTip13)
        Me.rbCYBOCS5.TabIndex = 26
        Me.rbCYBOCS5.Tag = ""
        '
        'rbCYBOCS6
        '
        Me.rbCYBOCS6.Location = New System.Drawing.Point(309, 276)
        Me.rbCYBOCS6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS6.Name = "rbCYBOCS6"
        Me.rbCYBOCS6.Size = New System.Drawing.Size(684, 36)
        ToolTipTitleItem22.Text = "Question 6:"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = resources.GetString("ToolTipItem6.Text")
        SuperToolTip14.Items.Add(ToolTipTitleItem22)
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS6, SuperToolTip14)
        Me.rbCYBOCS6.TabIndex = 26
        Me.rbCYBOCS6.Tag = ""
        '
        'rbCYBOCS7
        '
        Me.rbCYBOCS7.Location = New System.Drawing.Point(309, 316)
        Me.rbCYBOCS7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS7.Name = "rbCYBOCS7"
        Me.rbCYBOCS7.Size = New System.Drawing.Size(684, 36)
        ToolTipTitleItem23.Text = "Question 7:"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = resources.GetString("ToolTipItem7.Text")
        SuperToolTip15.Items.Add(ToolTipTitleItem23)
        SuperToolTip15.Items.Add(ToolTipItem15)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS7, SuperToolTip15)
        Me.rbCYBOCS7.TabIndex = 26
        Me.rbCYBOCS7.Tag = ""
        '
        'rbCYBOCS8
        '
        Me.rbCYBOCS8.Location = New System.Drawing.Point(309, 356)
        Me.rbCYBOCS8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS8.Name = "rbCYBOCS8"
        Me.rbCYBOCS8.Size = New System.Drawing.Size(684, 36)
        ToolTipTitleItem24.Text = "Question 8:"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = resources.GetString("ToolTipItem8.Text")
        SuperToolTip16.Items.Add(ToolTipTitleItem24)
        SuperToolTip16.Items.Add(ToolTipItem16)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS8, SuperToolTip16)
        Me.rbCYBOCS8.TabIndex = 26
        Me.rbCYBOCS8.Tag = ""
        '
        'rbCYBOCS9
        '
        Me.rbCYBOCS9.Location = New System.Drawing.Point(309, 396)
        Me.rbCYBOCS9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS9.Name = "rbCYBOCS9"
        Me.rbCYBOCS9.Size = New System.Drawing.Size(684, 36)
        ToolTipTitleItem25.Text = "Question 9:"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = resources.GetString("ToolTipItem9.Text")
        SuperToolTip17.Items.Add(ToolTipTitleItem25)
        SuperToolTip17.Items.Add(ToolTipItem17)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS9, SuperToolTip17)
        Me.rbCYBOCS9.TabIndex = 26
        Me.rbCYBOCS9.Tag = ""
        '
        'rbCYBOCS10
        '
        Me.rbCYBOCS10.Location = New System.Drawing.Point(309, 436)
        Me.rbCYBOCS10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbCYBOCS10.Name = "rbCYBOCS10"
        Me.rbCYBOCS10.Size = New System.Drawing.Size(684, 36)
        ToolTipTitleItem26.Text = "Question 10:"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = resources.GetString("ToolTipItem10.Text")
        SuperToolTip18.Items.Add(ToolTipTitleItem26)
        SuperToolTip18.Items.Add(ToolTipItem18)
        Me.ToolTipController1.SetSuperTip(Me.rbCYBOCS10, SuperToolTip18)
        Me.rbCYBOCS10.TabIndex = 26
        Me.rbCYBOCS10.Tag = ""
        '
        'LayoutControlItem88
        '
        Me.LayoutControlItem88.Control = Me.txtCYBOCSScores
        Me.LayoutControlItem88.CustomizationFormText = "LayoutControlItem88"
        Me.LayoutControlItem88.Location = New System.Drawing.Point(106, 492)
        Me.LayoutControlItem88.Name = "LayoutControlItem88"
        Me.LayoutControlItem88.Size = New System.Drawing.Size(186, 37)
        Me.LayoutControlItem88.Text = "LayoutControlItem88"
        Me.LayoutControlItem88.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem88.TextToControlDistance = 0
        Me.LayoutControlItem88.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem21, Me.btnPrintLayoutItem, Me.TabbedControlGroup1, Me.btnRefreshLayoutItem, Me.SimpleLabelItem1, Me.btnCopyLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1017, 595)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(697, 538)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(48, 37)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.Control = Me.txtTotalScore
        Me.LayoutControlItem21.ControlAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem21.CustomizationFormText = "Stress: "
        Me.LayoutControlItem21.Location = New System.Drawing.Point(745, 538)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(252, 37)
        Me.LayoutControlItem21.Text = "CY-BOCS Total : "
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(157, 19)
        Me.LayoutControlItem21.TextToControlDistance = 5
        '
        'btnPrintLayoutItem
        '
        Me.btnPrintLayoutItem.Control = Me.btnPrint
        Me.btnPrintLayoutItem.CustomizationFormText = "btnPrintLayoutItem"
        Me.btnPrintLayoutItem.Location = New System.Drawing.Point(0, 538)
        Me.btnPrintLayoutItem.MaxSize = New System.Drawing.Size(100, 37)
        Me.btnPrintLayoutItem.MinSize = New System.Drawing.Size(100, 37)
        Me.btnPrintLayoutItem.Name = "btnPrintLayoutItem"
        Me.btnPrintLayoutItem.Size = New System.Drawing.Size(100, 37)
        Me.btnPrintLayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnPrintLayoutItem.Text = "btnPrintLayoutItem"
        Me.btnPrintLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnPrintLayoutItem.TextToControlDistance = 0
        Me.btnPrintLayoutItem.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(997, 538)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup5})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Results Chart"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem89})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(973, 492)
        Me.LayoutControlGroup5.Text = "Results Chart"
        '
        'LayoutControlItem89
        '
        Me.LayoutControlItem89.Control = Me.ChartControl1
        Me.LayoutControlItem89.CustomizationFormText = "LayoutControlItem89"
        Me.LayoutControlItem89.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem89.Name = "LayoutControlItem89"
        Me.LayoutControlItem89.Size = New System.Drawing.Size(973, 492)
        Me.LayoutControlItem89.Text = "LayoutControlItem89"
        Me.LayoutControlItem89.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem89.TextToControlDistance = 0
        Me.LayoutControlItem89.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Questions"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.EmptySpaceItem3, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem12, Me.EmptySpaceItem4, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(973, 492)
        Me.LayoutControlGroup2.Text = "Items"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem6.Control = Me.rbCYBOCS2
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "2.  Interference because of obsessive thoughts."
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem6.TextToControlDistance = 0
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem7.Control = Me.rbCYBOCS1
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "1.  Time occupied by obsessive thoughts."
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem7.TextToControlDistance = 0
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem8.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem8.Control = Me.rbCYBOCS3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "3.  Distress associated with obsessive thoughts."
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem8.TextToControlDistance = 0
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem9.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem9.Control = Me.rbCYBOCS4
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "4.  Resistance against obsessions."
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem9.TextToControlDistance = 0
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem10.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem10.Control = Me.rbCYBOCS5
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 160)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "5.  Degree of control over obsessive thoughts."
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem10.TextToControlDistance = 0
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtObsession
        Me.LayoutControlItem11.CustomizationFormText = "Obsession subtotal (items 1-5)"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(681, 200)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(292, 30)
        Me.LayoutControlItem11.Text = "Obsession subtotal (items 1-5)"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(157, 13)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 200)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(104, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(681, 30)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.rbCYBOCS6
        Me.LayoutControlItem1.CustomizationFormText = "6. Time Spent Performing Compulsive Behaviours"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 230)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "6. Time Spent Performing Compulsive Behaviours"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem2.Control = Me.rbCYBOCS7
        Me.LayoutControlItem2.CustomizationFormText = "7. Interference due to Compulsive Behaviours (How much do these habits get in the" & _
            " way of school or doing things with friends?  Is there anything you don't do bec" & _
            "ause of them?)"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 270)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "7. Interference due to Compulsive Behaviours."
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem3.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem3.Control = Me.rbCYBOCS8
        Me.LayoutControlItem3.CustomizationFormText = "8. Distress Associated with Compulsive Behaviour (How would you feel if prevented" & _
            " from carrying out your habits? How upset would you become?)"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 310)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "8. Distress Associated with Compulsive Behaviour"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem4.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem4.Control = Me.rbCYBOCS9
        Me.LayoutControlItem4.CustomizationFormText = "9. Resistance against Compulsions (How much do you try to fight the habits?)"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 350)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "9. Resistance against Compulsions"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem5.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem5.Control = Me.rbCYBOCS10
        Me.LayoutControlItem5.CustomizationFormText = "10. Degree of Control over Compulsive Thoughts (How strong is the feeling that yo" & _
            "u have to carry out the habits? When you fight them, what happens?)"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 390)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 40)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(973, 40)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "10. Degree of Control over Compulsive Thoughts."
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtCompulsion
        Me.LayoutControlItem12.CustomizationFormText = "Compulsion subtotal (items 6-10)"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(692, 430)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(281, 30)
        Me.LayoutControlItem12.Text = "Compulsion subtotal (items 6-10)"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(157, 13)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 460)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(973, 32)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 430)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(692, 30)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'btnRefreshLayoutItem
        '
        Me.btnRefreshLayoutItem.Control = Me.btnRefresh
        Me.btnRefreshLayoutItem.CustomizationFormText = "LayoutControlItem32"
        Me.btnRefreshLayoutItem.Location = New System.Drawing.Point(100, 538)
        Me.btnRefreshLayoutItem.MaxSize = New System.Drawing.Size(100, 37)
        Me.btnRefreshLayoutItem.MinSize = New System.Drawing.Size(100, 37)
        Me.btnRefreshLayoutItem.Name = "btnRefreshLayoutItem"
        Me.btnRefreshLayoutItem.Size = New System.Drawing.Size(100, 37)
        Me.btnRefreshLayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnRefreshLayoutItem.Text = "btnRefreshLayoutItem"
        Me.btnRefreshLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnRefreshLayoutItem.TextToControlDistance = 0
        Me.btnRefreshLayoutItem.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.SimpleLabelItem1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SimpleLabelItem1.CustomizationFormText = "0-7 Subclinical   8-15 Mild   16-23 Moderate   24-31 Severe   32-40 Extreme"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(300, 538)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(397, 37)
        Me.SimpleLabelItem1.Text = "0-7 Subclinical   8-15 Mild   16-23 Moderate   24-31 Severe   32-40 Extreme"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(359, 13)
        '
        'btnCopyLayoutControlItem
        '
        Me.btnCopyLayoutControlItem.Control = Me.btnCopy
        Me.btnCopyLayoutControlItem.CustomizationFormText = "btnCopyLayoutControlItem"
        Me.btnCopyLayoutControlItem.Location = New System.Drawing.Point(200, 538)
        Me.btnCopyLayoutControlItem.MaxSize = New System.Drawing.Size(100, 37)
        Me.btnCopyLayoutControlItem.MinSize = New System.Drawing.Size(100, 37)
        Me.btnCopyLayoutControlItem.Name = "btnCopyLayoutControlItem"
        Me.btnCopyLayoutControlItem.Size = New System.Drawing.Size(100, 37)
        Me.btnCopyLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnCopyLayoutControlItem.Text = "btnCopyLayoutControlItem"
        Me.btnCopyLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnCopyLayoutControlItem.TextToControlDistance = 0
        Me.btnCopyLayoutControlItem.TextVisible = False
        '
        'CYBOCS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "CYBOCS"
        Me.Size = New System.Drawing.Size(1017, 595)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtCompulsion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObsession.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCYBOCSScores.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XYDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalScore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPrintLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRefreshLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCopyLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtTotalScore As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnPrintLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rbCYBOCS1 As rbYBOCS
    Friend WithEvents rbCYBOCS2 As rbYBOCS
    Friend WithEvents rbCYBOCS3 As rbYBOCS
    Friend WithEvents rbCYBOCS4 As rbYBOCS
    Friend WithEvents rbCYBOCS5 As rbYBOCS
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCYBOCSScores As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem88 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents LayoutControlItem89 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefreshLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents rbCYBOCS6 As rbYBOCS
    Friend WithEvents rbCYBOCS7 As rbYBOCS
    Friend WithEvents rbCYBOCS8 As rbYBOCS
    Friend WithEvents rbCYBOCS9 As rbYBOCS
    Friend WithEvents rbCYBOCS10 As rbYBOCS
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents txtObsession As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtCompulsion As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents btnCopy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCopyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
