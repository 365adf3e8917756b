<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewReferralForm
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
        Me.lblClient = New DevExpress.XtraEditors.LabelControl()
        Me.lblReferrer = New DevExpress.XtraEditors.LabelControl()
        Me.lueReferrer = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblReferralDate = New DevExpress.XtraEditors.LabelControl()
        Me.deReferralDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblReason = New DevExpress.XtraEditors.LabelControl()
        Me.lueReason = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblDurationMonths = New DevExpress.XtraEditors.LabelControl()
        Me.seDurationMonths = New DevExpress.XtraEditors.SpinEdit()
        Me.lblNoOfVisits = New DevExpress.XtraEditors.LabelControl()
        Me.seNoOfVisits = New DevExpress.XtraEditors.SpinEdit()
        Me.lblDetails = New DevExpress.XtraEditors.LabelControl()
        Me.memoDetails = New DevExpress.XtraEditors.MemoEdit()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'lblClient
        '
        Me.lblClient.Location = New System.Drawing.Point(12, 12)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(380, 13)
        '
        'lblReferrer
        '
        Me.lblReferrer.Location = New System.Drawing.Point(12, 43)
        Me.lblReferrer.Name = "lblReferrer"
        Me.lblReferrer.Text = "Referrer"
        '
        'lueReferrer
        '
        Me.lueReferrer.Location = New System.Drawing.Point(130, 40)
        Me.lueReferrer.Name = "lueReferrer"
        Me.lueReferrer.Size = New System.Drawing.Size(262, 20)
        Me.lueReferrer.TabIndex = 0
        '
        'lblReferralDate
        '
        Me.lblReferralDate.Location = New System.Drawing.Point(12, 73)
        Me.lblReferralDate.Name = "lblReferralDate"
        Me.lblReferralDate.Text = "Referral date"
        '
        'deReferralDate
        '
        Me.deReferralDate.Location = New System.Drawing.Point(130, 70)
        Me.deReferralDate.Name = "deReferralDate"
        Me.deReferralDate.Size = New System.Drawing.Size(262, 20)
        Me.deReferralDate.TabIndex = 1
        '
        'lblReason
        '
        Me.lblReason.Location = New System.Drawing.Point(12, 103)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Text = "Reason"
        '
        'lueReason
        '
        Me.lueReason.Location = New System.Drawing.Point(130, 100)
        Me.lueReason.Name = "lueReason"
        Me.lueReason.Size = New System.Drawing.Size(262, 20)
        Me.lueReason.TabIndex = 2
        '
        'lblDurationMonths
        '
        Me.lblDurationMonths.Location = New System.Drawing.Point(12, 133)
        Me.lblDurationMonths.Name = "lblDurationMonths"
        Me.lblDurationMonths.Text = "Duration (months)"
        '
        'seDurationMonths
        '
        Me.seDurationMonths.Location = New System.Drawing.Point(130, 130)
        Me.seDurationMonths.Name = "seDurationMonths"
        Me.seDurationMonths.Size = New System.Drawing.Size(262, 20)
        Me.seDurationMonths.TabIndex = 3
        '
        'lblNoOfVisits
        '
        Me.lblNoOfVisits.Location = New System.Drawing.Point(12, 163)
        Me.lblNoOfVisits.Name = "lblNoOfVisits"
        Me.lblNoOfVisits.Text = "Number of visits"
        '
        'seNoOfVisits
        '
        Me.seNoOfVisits.Location = New System.Drawing.Point(130, 160)
        Me.seNoOfVisits.Name = "seNoOfVisits"
        Me.seNoOfVisits.Size = New System.Drawing.Size(262, 20)
        Me.seNoOfVisits.TabIndex = 4
        '
        'lblDetails
        '
        Me.lblDetails.Location = New System.Drawing.Point(12, 193)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Text = "Details"
        '
        'memoDetails
        '
        Me.memoDetails.Location = New System.Drawing.Point(130, 190)
        Me.memoDetails.Name = "memoDetails"
        Me.memoDetails.Size = New System.Drawing.Size(262, 80)
        Me.memoDetails.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(236, 286)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(317, 286)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'NewReferralForm
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(404, 321)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.memoDetails)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.seNoOfVisits)
        Me.Controls.Add(Me.lblNoOfVisits)
        Me.Controls.Add(Me.seDurationMonths)
        Me.Controls.Add(Me.lblDurationMonths)
        Me.Controls.Add(Me.lueReason)
        Me.Controls.Add(Me.lblReason)
        Me.Controls.Add(Me.deReferralDate)
        Me.Controls.Add(Me.lblReferralDate)
        Me.Controls.Add(Me.lueReferrer)
        Me.Controls.Add(Me.lblReferrer)
        Me.Controls.Add(Me.lblClient)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewReferralForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Referral"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblClient As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblReferrer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueReferrer As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblReferralDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents deReferralDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblReason As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueReason As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblDurationMonths As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seDurationMonths As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblNoOfVisits As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seNoOfVisits As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblDetails As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoDetails As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
