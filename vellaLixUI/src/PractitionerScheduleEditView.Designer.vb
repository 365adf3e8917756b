<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PractitionerScheduleEditView
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dtStart As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtEnd As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeStart As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents timeEnd As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents edLabel As DevExpress.XtraScheduler.UI.AppointmentLabelEdit
    Friend WithEvents btnRecurrence As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblStart As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEnd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApptNotes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPractitioner As DevExpress.XtraEditors.LookUpEdit

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PractitionerScheduleEditView))
        Me.dtStart = New DevExpress.XtraEditors.DateEdit()
        Me.dtEnd = New DevExpress.XtraEditors.DateEdit()
        Me.timeStart = New DevExpress.XtraEditors.TimeEdit()
        Me.timeEnd = New DevExpress.XtraEditors.TimeEdit()
        Me.edLabel = New DevExpress.XtraScheduler.UI.AppointmentLabelEdit()
        Me.btnRecurrence = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.lblStart = New DevExpress.XtraEditors.LabelControl()
        Me.lblEnd = New DevExpress.XtraEditors.LabelControl()
        Me.lblLabel = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.Label4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblApptNotes = New DevExpress.XtraEditors.LabelControl()
        Me.cboPractitioner = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtAppointmentNotes = New DevExpress.XtraEditors.MemoExEdit()
        CType(Me.dtStart.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEnd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPractitioner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAppointmentNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtStart
        '
        Me.dtStart.EditValue = Nothing
        Me.dtStart.Location = New System.Drawing.Point(123, 16)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtStart.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtStart.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtStart.Size = New System.Drawing.Size(100, 20)
        Me.dtStart.TabIndex = 4
        '
        'dtEnd
        '
        Me.dtEnd.EditValue = Nothing
        Me.dtEnd.Location = New System.Drawing.Point(123, 42)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtEnd.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtEnd.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtEnd.Size = New System.Drawing.Size(100, 20)
        Me.dtEnd.TabIndex = 6
        '
        'timeStart
        '
        Me.timeStart.EditValue = New Date(2006, 6, 3, 0, 0, 0, 0)
        Me.timeStart.Location = New System.Drawing.Point(229, 16)
        Me.timeStart.Name = "timeStart"
        Me.timeStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeStart.Properties.DisplayFormat.FormatString = "h:mm tt"
        Me.timeStart.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeStart.Properties.EditFormat.FormatString = "h:mm tt"
        Me.timeStart.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeStart.Properties.Mask.EditMask = "h:mm tt"
        Me.timeStart.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.timeStart.Size = New System.Drawing.Size(100, 20)
        Me.timeStart.TabIndex = 5
        '
        'timeEnd
        '
        Me.timeEnd.EditValue = New Date(2006, 6, 3, 0, 0, 0, 0)
        Me.timeEnd.Location = New System.Drawing.Point(229, 42)
        Me.timeEnd.Name = "timeEnd"
        Me.timeEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeEnd.Properties.DisplayFormat.FormatString = "h:mm tt"
        Me.timeEnd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeEnd.Properties.EditFormat.FormatString = "h:mm tt"
        Me.timeEnd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeEnd.Properties.Mask.EditMask = "h:mm tt"
        Me.timeEnd.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.timeEnd.Size = New System.Drawing.Size(100, 20)
        Me.timeEnd.TabIndex = 7
        '
        'edLabel
        '
        Me.edLabel.Location = New System.Drawing.Point(123, 97)
        Me.edLabel.Name = "edLabel"
        Me.edLabel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edLabel.Properties.NullText = "<Select a Location>"
        Me.edLabel.Size = New System.Drawing.Size(287, 20)
        Me.edLabel.TabIndex = 9
        '
        'btnRecurrence
        '
        Me.btnRecurrence.Image = My.Resources.Resources.reload_16
        Me.btnRecurrence.Location = New System.Drawing.Point(18, 167)
        Me.btnRecurrence.Name = "btnRecurrence"
        Me.btnRecurrence.Size = New System.Drawing.Size(92, 23)
        Me.btnRecurrence.TabIndex = 16
        Me.btnRecurrence.Text = "Recurrence"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Image = My.Resources.Resources.ok_16
        Me.btnOK.Location = New System.Drawing.Point(352, 167)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "OK"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(15, 19)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(56, 13)
        Me.lblStart.TabIndex = 3
        Me.lblStart.Text = "Start Time"
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(15, 45)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(50, 13)
        Me.lblEnd.TabIndex = 6
        Me.lblEnd.Text = "End Time"
        '
        'lblLabel
        '
        Me.lblLabel.AutoSize = True
        Me.lblLabel.Location = New System.Drawing.Point(15, 100)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(47, 13)
        Me.lblLabel.TabIndex = 19
        Me.lblLabel.Text = "Location"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.cancel_16
        Me.btnCancel.Location = New System.Drawing.Point(435, 167)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Practitioner"
        '
        'lblApptNotes
        '
        Me.lblApptNotes.AutoSize = True
        Me.lblApptNotes.Location = New System.Drawing.Point(15, 128)
        Me.lblApptNotes.Name = "lblApptNotes"
        Me.lblApptNotes.Size = New System.Drawing.Size(35, 13)
        Me.lblApptNotes.TabIndex = 13
        Me.lblApptNotes.Text = "Notes"
        '
        'cboPractitioner
        '
        Me.cboPractitioner.Location = New System.Drawing.Point(123, 71)
        Me.cboPractitioner.Name = "cboPractitioner"
        Me.cboPractitioner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPractitioner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CalendarVisibilityPractitionerID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CalendarPractitionerFullName", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.cboPractitioner.Properties.NullText = "<Select a Practitioner>"
        Me.cboPractitioner.Properties.ShowHeader = False
        Me.cboPractitioner.Size = New System.Drawing.Size(240, 20)
        Me.cboPractitioner.TabIndex = 8
        '
        'txtAppointmentNotes
        '
        Me.txtAppointmentNotes.Location = New System.Drawing.Point(123, 125)
        Me.txtAppointmentNotes.Name = "txtAppointmentNotes"
        Me.txtAppointmentNotes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtAppointmentNotes.Properties.PopupFormSize = New System.Drawing.Size(386, 150)
        Me.txtAppointmentNotes.Properties.ShowIcon = False
        Me.txtAppointmentNotes.Size = New System.Drawing.Size(386, 20)
        Me.txtAppointmentNotes.TabIndex = 10
        '
        'PractitionerScheduleEditView
        '
        Me.ClientSize = New System.Drawing.Size(528, 203)
        Me.Controls.Add(Me.txtAppointmentNotes)
        Me.Controls.Add(Me.cboPractitioner)
        Me.Controls.Add(Me.lblApptNotes)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblLabel)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnRecurrence)
        Me.Controls.Add(Me.timeEnd)
        Me.Controls.Add(Me.timeStart)
        Me.Controls.Add(Me.dtEnd)
        Me.Controls.Add(Me.dtStart)
        Me.Controls.Add(Me.edLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PractitionerScheduleEditView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Available for Appointments..."
        CType(Me.dtStart.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEnd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPractitioner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAppointmentNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAppointmentNotes As DevExpress.XtraEditors.MemoExEdit
End Class
