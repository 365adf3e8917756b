<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TSpine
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.PARibSpringingTextRight = New DevExpress.XtraEditors.TextEdit()
        Me.PARibSpringingTextLeft = New DevExpress.XtraEditors.TextEdit()
        Me.CtlPlusMinus2 = New DORRATRO.ctlPlusMinus()
        Me.CtlPlusMinus1 = New DORRATRO.ctlPlusMinus()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CtlDoublePlusMinus1 = New DORRATRO.ctlDoublePlusMinus()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PARibSpringingTextRight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PARibSpringingTextLeft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.PARibSpringingTextRight)
        Me.LayoutControl1.Controls.Add(Me.PARibSpringingTextLeft)
        Me.LayoutControl1.Controls.Add(Me.CtlPlusMinus2)
        Me.LayoutControl1.Controls.Add(Me.CtlPlusMinus1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.CtlDoublePlusMinus1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(628, 220)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'PARibSpringingTextRight
        '
        Me.PARibSpringingTextRight.Location = New System.Drawing.Point(393, 126)
        Me.PARibSpringingTextRight.Name = "PARibSpringingTextRight"
        Me.PARibSpringingTextRight.Size = New System.Drawing.Size(228, 20)
        Me.PARibSpringingTextRight.StyleController = Me.LayoutControl1
        Me.PARibSpringingTextRight.TabIndex = 29
        '
        'PARibSpringingTextLeft
        '
        Me.PARibSpringingTextLeft.Location = New System.Drawing.Point(162, 126)
        Me.PARibSpringingTextLeft.Name = "PARibSpringingTextLeft"
        Me.PARibSpringingTextLeft.Size = New System.Drawing.Size(221, 20)
        Me.PARibSpringingTextLeft.StyleController = Me.LayoutControl1
        Me.PARibSpringingTextLeft.TabIndex = 28
        '
        'CtlPlusMinus2
        '
        Me.CtlPlusMinus2.EditValue = 0
        Me.CtlPlusMinus2.Location = New System.Drawing.Point(162, 156)
        Me.CtlPlusMinus2.Margin = New System.Windows.Forms.Padding(1)
        Me.CtlPlusMinus2.Name = "CtlPlusMinus2"
        Me.CtlPlusMinus2.Size = New System.Drawing.Size(459, 33)
        Me.CtlPlusMinus2.TabIndex = 27
        '
        'CtlPlusMinus1
        '
        Me.CtlPlusMinus1.EditValue = 0
        Me.CtlPlusMinus1.Location = New System.Drawing.Point(162, 40)
        Me.CtlPlusMinus1.Margin = New System.Windows.Forms.Padding(1)
        Me.CtlPlusMinus1.Name = "CtlPlusMinus1"
        Me.CtlPlusMinus1.Size = New System.Drawing.Size(459, 33)
        Me.CtlPlusMinus1.TabIndex = 26
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 25
        Me.LabelControl1.Text = "T/SPINE"
        '
        'CtlDoublePlusMinus1
        '
        Me.CtlDoublePlusMinus1.LeftValue = 0
        Me.CtlDoublePlusMinus1.localCaption = "T/S quadrant (Kemps)"
        Me.CtlDoublePlusMinus1.Location = New System.Drawing.Point(7, 83)
        Me.CtlDoublePlusMinus1.MaximumSize = New System.Drawing.Size(0, 33)
        Me.CtlDoublePlusMinus1.MinimumSize = New System.Drawing.Size(0, 33)
        Me.CtlDoublePlusMinus1.Name = "CtlDoublePlusMinus1"
        Me.CtlDoublePlusMinus1.RightValue = 0
        Me.CtlDoublePlusMinus1.Size = New System.Drawing.Size(614, 33)
        Me.CtlDoublePlusMinus1.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem22, Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(628, 220)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 192)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(624, 24)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.LabelControl1
        Me.LayoutControlItem22.CustomizationFormText = "L/SPINE-PELVIS"
        Me.LayoutControlItem22.FillControlToClientArea = False
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.MaxSize = New System.Drawing.Size(167, 0)
        Me.LayoutControlItem22.MinSize = New System.Drawing.Size(167, 33)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 10, 10)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(624, 33)
        Me.LayoutControlItem22.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem22.Text = "L/SPINE-PELVIS"
        Me.LayoutControlItem22.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        Me.LayoutControlItem22.TrimClientAreaToControl = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.CtlDoublePlusMinus1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 76)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 43)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(30, 43)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(624, 43)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.CtlPlusMinus1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 33)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(0, 43)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(265, 43)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(624, 43)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "Valsalva                                     "
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(150, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        Me.LayoutControlItem1.TrimClientAreaToControl = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.PARibSpringingTextLeft
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(215, 30)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(386, 30)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "P/A Rib springing"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(150, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.CtlPlusMinus2
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 149)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(0, 43)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(265, 43)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(624, 43)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "Sternal Compression"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(150, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.PARibSpringingTextRight
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(386, 119)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(238, 30)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'TSpine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "TSpine"
        Me.Size = New System.Drawing.Size(628, 220)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PARibSpringingTextRight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PARibSpringingTextLeft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CtlDoublePlusMinus1 As DORRATRO.ctlDoublePlusMinus
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PARibSpringingTextLeft As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CtlPlusMinus2 As DORRATRO.ctlPlusMinus
    Friend WithEvents CtlPlusMinus1 As DORRATRO.ctlPlusMinus
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PARibSpringingTextRight As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem

End Class
