<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YBOCS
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
        Dim ChartTitle1 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PointSeriesLabel1 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim LineSeriesView1 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim PointSeriesLabel2 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim LineSeriesView2 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCYBOCSScores = New DevExpress.XtraEditors.TextEdit()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.rbYBOCS1 = New DORRATRO.rbYBOCS()
        Me.btnCopy = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.rbYBOCS2 = New DORRATRO.rbYBOCS()
        Me.rbYBOCS3 = New DORRATRO.rbYBOCS()
        Me.RbYBOCS6 = New DORRATRO.rbYBOCS()
        Me.rbYBOCS4 = New DORRATRO.rbYBOCS()
        Me.rbYBOCS5 = New DORRATRO.rbYBOCS()
        Me.txtTotalScore = New DevExpress.XtraEditors.SpinEdit()
        Me.txtObsession = New DevExpress.XtraEditors.SpinEdit()
        Me.RbYBOCS8 = New DORRATRO.rbYBOCS()
        Me.RbYBOCS9 = New DORRATRO.rbYBOCS()
        Me.RbYBOCS10 = New DORRATRO.rbYBOCS()
        Me.txtCompulsion = New DevExpress.XtraEditors.SpinEdit()
        Me.RbYBOCS7 = New DORRATRO.rbYBOCS()
        Me.LayoutControlItem88 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.btnPrintLayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem89 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnRefreshLayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.btnCopyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtCYBOCSScores.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalScore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObsession.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompulsion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPrintLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRefreshLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCopyLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnRefresh)
        Me.LayoutControl1.Controls.Add(Me.txtCYBOCSScores)
        Me.LayoutControl1.Controls.Add(Me.ChartControl1)
        Me.LayoutControl1.Controls.Add(Me.rbYBOCS1)
        Me.LayoutControl1.Controls.Add(Me.btnCopy)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.rbYBOCS2)
        Me.LayoutControl1.Controls.Add(Me.rbYBOCS3)
        Me.LayoutControl1.Controls.Add(Me.RbYBOCS6)
        Me.LayoutControl1.Controls.Add(Me.rbYBOCS4)
        Me.LayoutControl1.Controls.Add(Me.rbYBOCS5)
        Me.LayoutControl1.Controls.Add(Me.txtTotalScore)
        Me.LayoutControl1.Controls.Add(Me.txtObsession)
        Me.LayoutControl1.Controls.Add(Me.RbYBOCS8)
        Me.LayoutControl1.Controls.Add(Me.RbYBOCS9)
        Me.LayoutControl1.Controls.Add(Me.RbYBOCS10)
        Me.LayoutControl1.Controls.Add(Me.txtCompulsion)
        Me.LayoutControl1.Controls.Add(Me.RbYBOCS7)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem88})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1017, 497)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(112, 452)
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
        XyDiagram1.AxisX.GridLines.Visible = True
        XyDiagram1.AxisX.Label.Angle = 45
        XyDiagram1.AxisX.Label.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram1.AxisX.Range.SideMarginsEnabled = True
        XyDiagram1.AxisX.Tickmarks.Visible = False
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram1.AxisY.Range.SideMarginsEnabled = True
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl1.Diagram = XyDiagram1
        Me.ChartControl1.Location = New System.Drawing.Point(24, 46)
        Me.ChartControl1.Name = "ChartControl1"
        PointSeriesLabel1.LineVisible = True
        Series1.Label = PointSeriesLabel1
        Series1.LegendText = "Stress"
        Series1.Name = "Y-BOCS Total"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {New DevExpress.XtraCharts.SeriesPoint(#1/2/2008#, New Object() {21.0R}), New DevExpress.XtraCharts.SeriesPoint(#1/9/2008#, New Object() {16.0R}), New DevExpress.XtraCharts.SeriesPoint(#1/16/2008#, New Object() {22.0R}), New DevExpress.XtraCharts.SeriesPoint(#1/23/2008#, New Object() {21.0R})})
        LineSeriesView1.MarkerVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series1.View = LineSeriesView1
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        PointSeriesLabel2.LineVisible = True
        Me.ChartControl1.SeriesTemplate.Label = PointSeriesLabel2
        Me.ChartControl1.SeriesTemplate.View = LineSeriesView2
        Me.ChartControl1.Size = New System.Drawing.Size(969, 390)
        Me.ChartControl1.TabIndex = 64
        ChartTitle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        ChartTitle1.Text = "Y-BOCS History"
        Me.ChartControl1.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle1})
        '
        'rbYBOCS1
        '
        Me.rbYBOCS1.Location = New System.Drawing.Point(204, 46)
        Me.rbYBOCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbYBOCS1.Name = "rbYBOCS1"
        Me.rbYBOCS1.Size = New System.Drawing.Size(789, 30)
        Me.rbYBOCS1.TabIndex = 26
        Me.rbYBOCS1.Tag = ""
        '
        'btnCopy
        '
        Me.btnCopy.Image = My.Resources.Resources.copy_16
        Me.btnCopy.Location = New System.Drawing.Point(212, 452)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(96, 33)
        Me.btnCopy.StyleController = Me.LayoutControl1
        Me.btnCopy.TabIndex = 68
        Me.btnCopy.Text = "Copy Chart"
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(12, 452)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(96, 33)
        Me.btnPrint.StyleController = Me.LayoutControl1
        Me.btnPrint.TabIndex = 25
        Me.btnPrint.Text = "Print Preview"
        '
        'rbYBOCS2
        '
        Me.rbYBOCS2.Location = New System.Drawing.Point(204, 80)
        Me.rbYBOCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbYBOCS2.Name = "rbYBOCS2"
        Me.rbYBOCS2.Size = New System.Drawing.Size(789, 30)
        Me.rbYBOCS2.TabIndex = 26
        Me.rbYBOCS2.Tag = ""
        '
        'rbYBOCS3
        '
        Me.rbYBOCS3.Location = New System.Drawing.Point(204, 114)
        Me.rbYBOCS3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbYBOCS3.Name = "rbYBOCS3"
        Me.rbYBOCS3.Size = New System.Drawing.Size(789, 30)
        Me.rbYBOCS3.TabIndex = 26
        Me.rbYBOCS3.Tag = "D"
        '
        'RbYBOCS6
        '
        Me.RbYBOCS6.Location = New System.Drawing.Point(209, 246)
        Me.RbYBOCS6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RbYBOCS6.Name = "RbYBOCS6"
        Me.RbYBOCS6.Size = New System.Drawing.Size(784, 30)
        Me.RbYBOCS6.TabIndex = 26
        Me.RbYBOCS6.Tag = ""
        '
        'rbYBOCS4
        '
        Me.rbYBOCS4.Location = New System.Drawing.Point(204, 148)
        Me.rbYBOCS4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbYBOCS4.Name = "rbYBOCS4"
        Me.rbYBOCS4.Size = New System.Drawing.Size(789, 30)
        Me.rbYBOCS4.TabIndex = 26
        Me.rbYBOCS4.Tag = ""
        '
        'rbYBOCS5
        '
        Me.rbYBOCS5.Location = New System.Drawing.Point(204, 182)
        Me.rbYBOCS5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbYBOCS5.Name = "rbYBOCS5"
        Me.rbYBOCS5.Size = New System.Drawing.Size(789, 30)
        Me.rbYBOCS5.TabIndex = 26
        Me.rbYBOCS5.Tag = ""
        '
        'txtTotalScore
        '
        Me.txtTotalScore.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalScore.Location = New System.Drawing.Point(909, 452)
        Me.txtTotalScore.Name = "txtTotalScore"
        Me.txtTotalScore.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalScore.Properties.Appearance.Options.UseFont = True
        Me.txtTotalScore.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalScore.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTotalScore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.txtTotalScore.Properties.DisplayFormat.FormatString = "n0"
        Me.txtTotalScore.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalScore.Properties.IsFloatValue = False
        Me.txtTotalScore.Properties.Mask.EditMask = "n0"
        Me.txtTotalScore.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalScore.Properties.ReadOnly = True
        Me.txtTotalScore.Size = New System.Drawing.Size(96, 26)
        Me.txtTotalScore.StyleController = Me.LayoutControl1
        Me.txtTotalScore.TabIndex = 24
        '
        'txtObsession
        '
        Me.txtObsession.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtObsession.Location = New System.Drawing.Point(919, 216)
        Me.txtObsession.Name = "txtObsession"
        Me.txtObsession.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsession.Properties.Appearance.Options.UseFont = True
        Me.txtObsession.Properties.Appearance.Options.UseTextOptions = True
        Me.txtObsession.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtObsession.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, False)})
        Me.txtObsession.Properties.DisplayFormat.FormatString = "n0"
        Me.txtObsession.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtObsession.Properties.IsFloatValue = False
        Me.txtObsession.Properties.Mask.EditMask = "n0"
        Me.txtObsession.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtObsession.Properties.ReadOnly = True
        Me.txtObsession.Size = New System.Drawing.Size(74, 26)
        Me.txtObsession.StyleController = Me.LayoutControl1
        Me.txtObsession.TabIndex = 24
        '
        'RbYBOCS8
        '
        Me.RbYBOCS8.Location = New System.Drawing.Point(209, 310)
        Me.RbYBOCS8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RbYBOCS8.Name = "RbYBOCS8"
        Me.RbYBOCS8.Size = New System.Drawing.Size(784, 26)
        Me.RbYBOCS8.TabIndex = 26
        Me.RbYBOCS8.Tag = ""
        '
        'RbYBOCS9
        '
        Me.RbYBOCS9.Location = New System.Drawing.Point(209, 370)
        Me.RbYBOCS9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RbYBOCS9.Name = "RbYBOCS9"
        Me.RbYBOCS9.Size = New System.Drawing.Size(784, 26)
        Me.RbYBOCS9.TabIndex = 26
        Me.RbYBOCS9.Tag = ""
        '
        'RbYBOCS10
        '
        Me.RbYBOCS10.Location = New System.Drawing.Point(209, 280)
        Me.RbYBOCS10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RbYBOCS10.Name = "RbYBOCS10"
        Me.RbYBOCS10.Size = New System.Drawing.Size(784, 26)
        Me.RbYBOCS10.TabIndex = 26
        Me.RbYBOCS10.Tag = ""
        '
        'txtCompulsion
        '
        Me.txtCompulsion.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCompulsion.Location = New System.Drawing.Point(919, 400)
        Me.txtCompulsion.Name = "txtCompulsion"
        Me.txtCompulsion.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompulsion.Properties.Appearance.Options.UseFont = True
        Me.txtCompulsion.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCompulsion.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCompulsion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, False)})
        Me.txtCompulsion.Properties.DisplayFormat.FormatString = "n0"
        Me.txtCompulsion.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCompulsion.Properties.IsFloatValue = False
        Me.txtCompulsion.Properties.Mask.EditMask = "n0"
        Me.txtCompulsion.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtCompulsion.Properties.ReadOnly = True
        Me.txtCompulsion.Size = New System.Drawing.Size(74, 26)
        Me.txtCompulsion.StyleController = Me.LayoutControl1
        Me.txtCompulsion.TabIndex = 24
        '
        'RbYBOCS7
        '
        Me.RbYBOCS7.Location = New System.Drawing.Point(209, 340)
        Me.RbYBOCS7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RbYBOCS7.Name = "RbYBOCS7"
        Me.RbYBOCS7.Size = New System.Drawing.Size(784, 26)
        Me.RbYBOCS7.TabIndex = 26
        Me.RbYBOCS7.Tag = ""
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
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.btnPrintLayoutItem, Me.TabbedControlGroup1, Me.btnRefreshLayoutItem, Me.LayoutControlItem21, Me.EmptySpaceItem2, Me.SimpleLabelItem1, Me.btnCopyLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1017, 497)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'btnPrintLayoutItem
        '
        Me.btnPrintLayoutItem.Control = Me.btnPrint
        Me.btnPrintLayoutItem.CustomizationFormText = "btnPrintLayoutItem"
        Me.btnPrintLayoutItem.Location = New System.Drawing.Point(0, 440)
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
        Me.TabbedControlGroup1.AllowHide = False
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(997, 440)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup5})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Questions"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem1, Me.EmptySpaceItem4, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem11, Me.LayoutControlItem4, Me.EmptySpaceItem3, Me.LayoutControlItem3, Me.LayoutControlItem12, Me.EmptySpaceItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(973, 394)
        Me.LayoutControlGroup2.Text = "Items"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LayoutControlItem6.Control = Me.rbYBOCS2
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(973, 34)
        Me.LayoutControlItem6.Text = "2.  Interference from Obsessions"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem6.TextToControlDistance = 0
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LayoutControlItem7.Control = Me.rbYBOCS1
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(973, 34)
        Me.LayoutControlItem7.Text = "1.  Time Spent on Obsessions"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem7.TextToControlDistance = 0
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem8.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LayoutControlItem8.Control = Me.rbYBOCS3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 68)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(973, 34)
        Me.LayoutControlItem8.Text = "3.  Distress from Obsessions"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem8.TextToControlDistance = 0
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem9.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LayoutControlItem9.Control = Me.rbYBOCS4
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 102)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(973, 34)
        Me.LayoutControlItem9.Text = "4.  Resistance to Obsessions"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem9.TextToControlDistance = 0
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem10.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LayoutControlItem10.Control = Me.rbYBOCS5
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 136)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(973, 34)
        Me.LayoutControlItem10.Text = "5.  Control over Obsessions"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem10.TextToControlDistance = 0
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtObsession
        Me.LayoutControlItem1.CustomizationFormText = "Obsession subtotal (items 1-5)"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(733, 170)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(240, 30)
        Me.LayoutControlItem1.Text = "Obsession subtotal (items 1-5)"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(157, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 170)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(733, 30)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.RbYBOCS6
        Me.LayoutControlItem2.CustomizationFormText = "6.  Time spent on Compulsions"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 200)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(973, 34)
        Me.LayoutControlItem2.Text = "6.  Time spent on Compulsions"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.RbYBOCS9
        Me.LayoutControlItem5.CustomizationFormText = "10.  Control over Compulsions"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 324)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(159, 30)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(973, 30)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "10.  Control over Compulsions"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.RbYBOCS10
        Me.LayoutControlItem11.CustomizationFormText = "7.  Interference from Compulsions"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(104, 30)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(973, 30)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "7.  Interference from Compulsions"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.RbYBOCS8
        Me.LayoutControlItem4.CustomizationFormText = "8.  Distress from Compulsions"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(159, 30)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(973, 30)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "8.  Distress from Compulsions"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 384)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(973, 10)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.RbYBOCS7
        Me.LayoutControlItem3.CustomizationFormText = "9.  Resistance to Compulsions"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 294)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(159, 30)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(973, 30)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "9.  Resistance to Compulsions"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(180, 30)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtCompulsion
        Me.LayoutControlItem12.CustomizationFormText = "Compulsion subtotal (items 6-10)"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(733, 354)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(240, 30)
        Me.LayoutControlItem12.Text = "Compulsion subtotal (items 6-10)"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(157, 13)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 354)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(733, 30)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Results Chart"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem89})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(973, 394)
        Me.LayoutControlGroup5.Text = "Results Chart"
        '
        'LayoutControlItem89
        '
        Me.LayoutControlItem89.Control = Me.ChartControl1
        Me.LayoutControlItem89.CustomizationFormText = "LayoutControlItem89"
        Me.LayoutControlItem89.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem89.Name = "LayoutControlItem89"
        Me.LayoutControlItem89.Size = New System.Drawing.Size(973, 394)
        Me.LayoutControlItem89.Text = "LayoutControlItem89"
        Me.LayoutControlItem89.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem89.TextToControlDistance = 0
        Me.LayoutControlItem89.TextVisible = False
        '
        'btnRefreshLayoutItem
        '
        Me.btnRefreshLayoutItem.Control = Me.btnRefresh
        Me.btnRefreshLayoutItem.CustomizationFormText = "LayoutControlItem32"
        Me.btnRefreshLayoutItem.Location = New System.Drawing.Point(100, 440)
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
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.Control = Me.txtTotalScore
        Me.LayoutControlItem21.ControlAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem21.CustomizationFormText = "Total:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(771, 440)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(226, 37)
        Me.LayoutControlItem21.Text = "Y-BOCS Total :"
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(121, 19)
        Me.LayoutControlItem21.TextToControlDistance = 5
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(723, 440)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(48, 37)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.SimpleLabelItem1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SimpleLabelItem1.CustomizationFormText = "0-7 Subclinical   8-15 Mild   16-23 Moderate   24-31 Severe   32-40 Extreme"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(300, 440)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(423, 37)
        Me.SimpleLabelItem1.Text = "0-7 Subclinical   8-15 Mild   16-23 Moderate   24-31 Severe   32-40 Extreme"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(359, 13)
        '
        'btnCopyLayoutControlItem
        '
        Me.btnCopyLayoutControlItem.Control = Me.btnCopy
        Me.btnCopyLayoutControlItem.CustomizationFormText = "btnCopyLayoutControlItem"
        Me.btnCopyLayoutControlItem.Location = New System.Drawing.Point(200, 440)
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
        'YBOCS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "YBOCS"
        Me.Size = New System.Drawing.Size(1017, 497)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtCYBOCSScores.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalScore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObsession.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompulsion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPrintLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRefreshLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCopyLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtTotalScore As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnPrintLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents rbYBOCS1 As DORRATRO.rbYBOCS
    Friend WithEvents rbYBOCS2 As DORRATRO.rbYBOCS
    Friend WithEvents rbYBOCS3 As DORRATRO.rbYBOCS
    Friend WithEvents rbYBOCS4 As DORRATRO.rbYBOCS
    Friend WithEvents rbYBOCS5 As DORRATRO.rbYBOCS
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
    Friend WithEvents txtObsession As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RbYBOCS6 As DORRATRO.rbYBOCS
    Friend WithEvents RbYBOCS8 As DORRATRO.rbYBOCS
    Friend WithEvents RbYBOCS9 As DORRATRO.rbYBOCS
    Friend WithEvents RbYBOCS10 As DORRATRO.rbYBOCS
    Friend WithEvents txtCompulsion As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents RbYBOCS7 As DORRATRO.rbYBOCS
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents btnCopy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCopyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
