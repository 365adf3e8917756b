' The MMSE panel's layout: the first commit declares MMSE's controls and its constructor calls InitializeComponent,
' which it does not hold. Written from MMSE's code: twelve SpinEdits (SpinEdit1-11 the scored items of the MMSE, whose
' sum is the total in txtScore; SpinEdit12 is bound but not counted) and the print button.
Partial Class MMSE
    Private Sub InitializeComponent()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SpinEdit1 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit1"}
        Me.SpinEdit2 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit2"}
        Me.SpinEdit3 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit3"}
        Me.SpinEdit4 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit4"}
        Me.SpinEdit5 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit5"}
        Me.SpinEdit6 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit6"}
        Me.SpinEdit7 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit7"}
        Me.SpinEdit8 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit8"}
        Me.SpinEdit9 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit9"}
        Me.SpinEdit10 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit10"}
        Me.SpinEdit11 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit11"}
        Me.SpinEdit12 = New DevExpress.XtraEditors.SpinEdit() With {.Name = "SpinEdit12"}
        Me.txtScore = New DevExpress.XtraEditors.SpinEdit() With {.Name = "txtScore"}
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton() With {.Name = "btnPrint", .Text = "Print"}
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        Me.SuspendLayout()
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Text = "MMSE"
        Dim editors = {Me.SpinEdit1, Me.SpinEdit2, Me.SpinEdit3, Me.SpinEdit4, Me.SpinEdit5, Me.SpinEdit6, Me.SpinEdit7, Me.SpinEdit8, Me.SpinEdit9, Me.SpinEdit10, Me.SpinEdit11, Me.SpinEdit12, Me.txtScore}
        Dim captions = {"Orientation to time (5)", "Orientation to place (5)", "Registration (3)", "Attention and calculation (5)", "Recall (3)", "Naming (2)", "Repetition (1)", "Three-stage command (3)", "Reading (1)", "Writing (1)", "Copying (1)", "Not in the total", "Total"}
        For i = 0 To editors.Length - 1
            editors(i).Location = New System.Drawing.Point(200, 10 + i * 26)
            editors(i).Size = New System.Drawing.Size(80, 20)
            Me.LayoutControl1.Controls.Add(editors(i))
            Me.LayoutControlGroup1.Items.Add(New DevExpress.XtraLayout.LayoutControlItem() With {.Name = "LayoutItem" & editors(i).Name, .Text = captions(i), .Control = editors(i)})
        Next
        Me.txtScore.Properties.ReadOnly = True
        Me.btnPrint.Location = New System.Drawing.Point(200, 10 + editors.Length * 26)
        Me.btnPrint.Size = New System.Drawing.Size(80, 22)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.btnPrintLayoutItem = New DevExpress.XtraLayout.LayoutControlItem() With {.Name = "btnPrintLayoutItem", .TextVisible = False, .Control = Me.btnPrint}
        Me.LayoutControlGroup1.Items.Add(Me.btnPrintLayoutItem)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "MMSE"
        Me.Size = New System.Drawing.Size(320, 400)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
