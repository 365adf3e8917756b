<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppointmentCopy
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAppointment = New DevExpress.XtraEditors.LabelControl()
        Me.lblCopyTo = New DevExpress.XtraEditors.LabelControl()
        Me.deCopyTo = New DevExpress.XtraEditors.DateEdit()
        Me.lblOccurences = New DevExpress.XtraEditors.LabelControl()
        Me.seOccurences = New DevExpress.XtraEditors.SpinEdit()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'lblAppointment
        '
        Me.lblAppointment.Location = New System.Drawing.Point(12, 12)
        Me.lblAppointment.Name = "lblAppointment"
        Me.lblAppointment.Size = New System.Drawing.Size(280, 13)
        '
        'lblCopyTo
        '
        Me.lblCopyTo.Location = New System.Drawing.Point(12, 43)
        Me.lblCopyTo.Name = "lblCopyTo"
        Me.lblCopyTo.Text = "Copy to"
        '
        'deCopyTo
        '
        Me.deCopyTo.Location = New System.Drawing.Point(130, 40)
        Me.deCopyTo.Name = "deCopyTo"
        Me.deCopyTo.Size = New System.Drawing.Size(162, 20)
        Me.deCopyTo.TabIndex = 0
        '
        'lblOccurences
        '
        Me.lblOccurences.Location = New System.Drawing.Point(12, 73)
        Me.lblOccurences.Name = "lblOccurences"
        Me.lblOccurences.Text = "Number of copies"
        '
        'seOccurences
        '
        Me.seOccurences.Location = New System.Drawing.Point(130, 70)
        Me.seOccurences.Name = "seOccurences"
        Me.seOccurences.Size = New System.Drawing.Size(162, 20)
        Me.seOccurences.TabIndex = 1
        Me.seOccurences.Properties.IsFloatValue = False
        Me.seOccurences.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seOccurences.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(136, 106)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(217, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'AppointmentCopy
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(304, 141)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.seOccurences)
        Me.Controls.Add(Me.lblOccurences)
        Me.Controls.Add(Me.deCopyTo)
        Me.Controls.Add(Me.lblCopyTo)
        Me.Controls.Add(Me.lblAppointment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AppointmentCopy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy Appointment"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblAppointment As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCopyTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents deCopyTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblOccurences As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seOccurences As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
