<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ATAPS_ICD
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.icd_f3 = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f4 = New DevExpress.XtraEditors.CheckEdit
        Me.icd_other = New DevExpress.XtraEditors.MemoEdit
        Me.icd_f2 = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f1 = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.icd_f5 = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.icd_unknown = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.icd_f3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_other.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_unknown.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.icd_unknown)
        Me.LayoutControl1.Controls.Add(Me.icd_f5)
        Me.LayoutControl1.Controls.Add(Me.icd_f3)
        Me.LayoutControl1.Controls.Add(Me.icd_f4)
        Me.LayoutControl1.Controls.Add(Me.icd_other)
        Me.LayoutControl1.Controls.Add(Me.icd_f2)
        Me.LayoutControl1.Controls.Add(Me.icd_f1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(365, 211)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'icd_f3
        '
        Me.icd_f3.Location = New System.Drawing.Point(5, 61)
        Me.icd_f3.Name = "icd_f3"
        Me.icd_f3.Properties.Caption = "F3 Depression"
        Me.icd_f3.Size = New System.Drawing.Size(355, 18)
        Me.icd_f3.StyleController = Me.LayoutControl1
        Me.icd_f3.TabIndex = 10
        '
        'icd_f4
        '
        Me.icd_f4.Location = New System.Drawing.Point(5, 89)
        Me.icd_f4.Name = "icd_f4"
        Me.icd_f4.Properties.Caption = "F4 Anxiety Disorders"
        Me.icd_f4.Size = New System.Drawing.Size(355, 18)
        Me.icd_f4.StyleController = Me.LayoutControl1
        Me.icd_f4.TabIndex = 13
        '
        'icd_other
        '
        Me.icd_other.EditValue = ""
        Me.icd_other.Location = New System.Drawing.Point(86, 173)
        Me.icd_other.Name = "icd_other"
        Me.icd_other.Size = New System.Drawing.Size(274, 33)
        Me.icd_other.StyleController = Me.LayoutControl1
        Me.icd_other.TabIndex = 10
        '
        'icd_f2
        '
        Me.icd_f2.Location = New System.Drawing.Point(5, 33)
        Me.icd_f2.Name = "icd_f2"
        Me.icd_f2.Properties.Caption = "F2 Psychotic Disorders"
        Me.icd_f2.Size = New System.Drawing.Size(355, 18)
        Me.icd_f2.StyleController = Me.LayoutControl1
        Me.icd_f2.TabIndex = 5
        '
        'icd_f1
        '
        Me.icd_f1.Location = New System.Drawing.Point(5, 5)
        Me.icd_f1.Name = "icd_f1"
        Me.icd_f1.Properties.Caption = "F1 Alcohol && Drug Use"
        Me.icd_f1.Size = New System.Drawing.Size(355, 18)
        Me.icd_f1.StyleController = Me.LayoutControl1
        Me.icd_f1.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem7, Me.LayoutControlItem5, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(365, 211)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.icd_f1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(365, 28)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.icd_f2
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(365, 28)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.icd_other
        Me.LayoutControlItem7.CustomizationFormText = "Other Strategies"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(365, 43)
        Me.LayoutControlItem7.Text = "Other Diagnosis"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(76, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.icd_f4
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(365, 28)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.icd_f3
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(365, 28)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'icd_f5
        '
        Me.icd_f5.Location = New System.Drawing.Point(5, 117)
        Me.icd_f5.Name = "icd_f5"
        Me.icd_f5.Properties.Caption = "F5 Unexplained Somatic"
        Me.icd_f5.Size = New System.Drawing.Size(355, 18)
        Me.icd_f5.StyleController = Me.LayoutControl1
        Me.icd_f5.TabIndex = 14
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.icd_f5
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(365, 28)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'icd_unknown
        '
        Me.icd_unknown.Location = New System.Drawing.Point(5, 145)
        Me.icd_unknown.Name = "icd_unknown"
        Me.icd_unknown.Properties.Caption = "Unknown"
        Me.icd_unknown.Size = New System.Drawing.Size(355, 18)
        Me.icd_unknown.StyleController = Me.LayoutControl1
        Me.icd_unknown.TabIndex = 15
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.icd_unknown
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(365, 28)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'ATAPS_ICD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ICD"
        Me.Size = New System.Drawing.Size(365, 211)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.icd_f3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icd_f4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icd_other.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icd_f2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icd_f1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icd_f5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icd_unknown.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents icd_other As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents icd_f2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents icd_f1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents icd_f3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents icd_f4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents icd_unknown As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents icd_f5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
End Class
