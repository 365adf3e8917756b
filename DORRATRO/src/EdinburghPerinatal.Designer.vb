<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EdinburghPerinatal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EdinburghPerinatal))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.Question2 = New EP_3210
        Me.Question1 = New EP_3210
        Me.Question10 = New EP_3210
        Me.Question9 = New EP_3210
        Me.Question8 = New EP_3210
        Me.Question7 = New EP_3210
        Me.Question6 = New EP_3210
        Me.lblScore = New DevExpress.XtraEditors.LabelControl
        Me.Question5 = New EP_3210
        Me.Question4 = New EP_3210
        Me.Question3 = New EP_3210
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.InfoLabel = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.Question2)
        Me.LayoutControl1.Controls.Add(Me.Question1)
        Me.LayoutControl1.Controls.Add(Me.Question10)
        Me.LayoutControl1.Controls.Add(Me.Question9)
        Me.LayoutControl1.Controls.Add(Me.Question8)
        Me.LayoutControl1.Controls.Add(Me.Question7)
        Me.LayoutControl1.Controls.Add(Me.Question6)
        Me.LayoutControl1.Controls.Add(Me.lblScore)
        Me.LayoutControl1.Controls.Add(Me.Question5)
        Me.LayoutControl1.Controls.Add(Me.Question4)
        Me.LayoutControl1.Controls.Add(Me.Question3)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1099, 648)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl1
        '
        Me.LabelControl1.AllowHtmlString = True
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(387, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(683, 1132)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 27
        Me.LabelControl1.Text = resources.GetString("LabelControl1.Text")
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(12, 1122)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(179, 22)
        Me.btnPrint.StyleController = Me.LayoutControl1
        Me.btnPrint.TabIndex = 25
        Me.btnPrint.Text = "Print"
        '
        'Question2
        '
        Me.Question2.EditValue = -1
        Me.Question2.Location = New System.Drawing.Point(12, 140)
        Me.Question2.Name = "Question2"
        Me.Question2.Size = New System.Drawing.Size(371, 88)
        Me.Question2.TabIndex = 24
        '
        'Question1
        '
        Me.Question1.EditValue = -1
        Me.Question1.Location = New System.Drawing.Point(12, 30)
        Me.Question1.Name = "Question1"
        Me.Question1.Size = New System.Drawing.Size(371, 88)
        Me.Question1.TabIndex = 23
        '
        'Question10
        '
        Me.Question10.EditValue = -1
        Me.Question10.Location = New System.Drawing.Point(12, 1020)
        Me.Question10.Name = "Question10"
        Me.Question10.Size = New System.Drawing.Size(371, 88)
        Me.Question10.TabIndex = 22
        '
        'Question9
        '
        Me.Question9.EditValue = -1
        Me.Question9.Location = New System.Drawing.Point(12, 910)
        Me.Question9.Name = "Question9"
        Me.Question9.Size = New System.Drawing.Size(371, 88)
        Me.Question9.TabIndex = 21
        '
        'Question8
        '
        Me.Question8.EditValue = -1
        Me.Question8.Location = New System.Drawing.Point(12, 800)
        Me.Question8.Name = "Question8"
        Me.Question8.Size = New System.Drawing.Size(371, 88)
        Me.Question8.TabIndex = 20
        '
        'Question7
        '
        Me.Question7.EditValue = -1
        Me.Question7.Location = New System.Drawing.Point(12, 690)
        Me.Question7.Name = "Question7"
        Me.Question7.Size = New System.Drawing.Size(371, 88)
        Me.Question7.TabIndex = 19
        '
        'Question6
        '
        Me.Question6.EditValue = -1
        Me.Question6.Location = New System.Drawing.Point(12, 580)
        Me.Question6.Name = "Question6"
        Me.Question6.Size = New System.Drawing.Size(371, 88)
        Me.Question6.TabIndex = 18
        '
        'lblScore
        '
        Me.lblScore.Location = New System.Drawing.Point(195, 1122)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(188, 22)
        Me.lblScore.StyleController = Me.LayoutControl1
        Me.lblScore.TabIndex = 26
        Me.lblScore.Text = "Score:"
        '
        'Question5
        '
        Me.Question5.EditValue = -1
        Me.Question5.Location = New System.Drawing.Point(12, 470)
        Me.Question5.Name = "Question5"
        Me.Question5.Size = New System.Drawing.Size(371, 88)
        Me.Question5.TabIndex = 17
        '
        'Question4
        '
        Me.Question4.EditValue = -1
        Me.Question4.Location = New System.Drawing.Point(12, 360)
        Me.Question4.Name = "Question4"
        Me.Question4.Size = New System.Drawing.Size(371, 88)
        Me.Question4.TabIndex = 16
        '
        'Question3
        '
        Me.Question3.EditValue = -1
        Me.Question3.Location = New System.Drawing.Point(12, 250)
        Me.Question3.Name = "Question3"
        Me.Question3.Size = New System.Drawing.Size(371, 88)
        Me.Question3.TabIndex = 15
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.EmptySpaceItem1, Me.InfoLabel, Me.LayoutControlItem10, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1082, 1156)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.Question3
        Me.LayoutControlItem3.CustomizationFormText = "I have blamed myself unnecessarily when things went wrong"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 220)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "I have blamed myself unnecessarily when things went wrong"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.Question4
        Me.LayoutControlItem4.CustomizationFormText = "I have been anxious or worried for no good reason"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 330)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "I have been anxious or worried for no good reason"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.Question5
        Me.LayoutControlItem5.CustomizationFormText = "I have felt scared or panicky for no very good reason"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 440)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "I have felt scared or panicky for no very good reason"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.Question6
        Me.LayoutControlItem6.CustomizationFormText = "Things have been getting on top of me"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 550)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "Things have been getting on top of me"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.Question7
        Me.LayoutControlItem7.CustomizationFormText = "I have been so unhappy that I have had difficulty sleeping"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 660)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "I have been so unhappy that I have had difficulty sleeping"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.Question8
        Me.LayoutControlItem8.CustomizationFormText = "I have felt sad or miserable"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 770)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "I have felt sad or miserable"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.Question9
        Me.LayoutControlItem9.CustomizationFormText = "I have been so unhappy that I have been crying"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 880)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "I have been so unhappy that I have been crying"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.Question1
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "I have been able to laugh and see the funny side of things"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.Question2
        Me.LayoutControlItem12.CustomizationFormText = "I have looked forward with enjoyment to things"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 110)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "I have looked forward with enjoyment to things"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 1100)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(375, 10)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'InfoLabel
        '
        Me.InfoLabel.Control = Me.LabelControl1
        Me.InfoLabel.CustomizationFormText = "InfoLabel"
        Me.InfoLabel.Location = New System.Drawing.Point(375, 0)
        Me.InfoLabel.MinSize = New System.Drawing.Size(70, 17)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(687, 1136)
        Me.InfoLabel.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.InfoLabel.Text = "InfoLabel"
        Me.InfoLabel.TextSize = New System.Drawing.Size(0, 0)
        Me.InfoLabel.TextToControlDistance = 0
        Me.InfoLabel.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.Question10
        Me.LayoutControlItem10.CustomizationFormText = "The thought of harming myself has occurred to me"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 990)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(285, 110)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(375, 110)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "The thought of harming myself has occurred to me"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(291, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnPrint
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 1110)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(183, 26)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lblScore
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(183, 1110)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(35, 17)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(192, 26)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EdinburghPerinatal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "EdinburghPerinatal"
        Me.Size = New System.Drawing.Size(1099, 648)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Question3 As EP_3210
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question4 As EP_3210
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question6 As EP_3210
    Friend WithEvents Question5 As EP_3210
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question7 As EP_3210
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question8 As EP_3210
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question9 As EP_3210
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question10 As EP_3210
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Question1 As EP_3210
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Question2 As EP_3210
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblScore As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents InfoLabel As DevExpress.XtraLayout.LayoutControlItem

End Class
