<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutlookOptions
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCalendar = New DevExpress.XtraEditors.LabelControl()
        Me.cbCalendarFolderPaths = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblDaysBefore = New DevExpress.XtraEditors.LabelControl()
        Me.seDaysBefore = New DevExpress.XtraEditors.SpinEdit()
        Me.lblDaysAfter = New DevExpress.XtraEditors.LabelControl()
        Me.seDaysAfter = New DevExpress.XtraEditors.SpinEdit()
        Me.SuspendLayout()
        '
        'lblCalendar
        '
        Me.lblCalendar.Location = New System.Drawing.Point(12, 15)
        Me.lblCalendar.Name = "lblCalendar"
        Me.lblCalendar.Text = "Outlook calendar"
        '
        'cbCalendarFolderPaths
        '
        Me.cbCalendarFolderPaths.Location = New System.Drawing.Point(160, 12)
        Me.cbCalendarFolderPaths.Name = "cbCalendarFolderPaths"
        Me.cbCalendarFolderPaths.Size = New System.Drawing.Size(340, 20)
        Me.cbCalendarFolderPaths.TabIndex = 0
        '
        'lblDaysBefore
        '
        Me.lblDaysBefore.Location = New System.Drawing.Point(12, 45)
        Me.lblDaysBefore.Name = "lblDaysBefore"
        Me.lblDaysBefore.Text = "Days before today"
        '
        'seDaysBefore
        '
        Me.seDaysBefore.Location = New System.Drawing.Point(160, 42)
        Me.seDaysBefore.Name = "seDaysBefore"
        Me.seDaysBefore.Size = New System.Drawing.Size(80, 20)
        Me.seDaysBefore.TabIndex = 1
        '
        'lblDaysAfter
        '
        Me.lblDaysAfter.Location = New System.Drawing.Point(12, 75)
        Me.lblDaysAfter.Name = "lblDaysAfter"
        Me.lblDaysAfter.Text = "Days after today"
        '
        'seDaysAfter
        '
        Me.seDaysAfter.Location = New System.Drawing.Point(160, 72)
        Me.seDaysAfter.Name = "seDaysAfter"
        Me.seDaysAfter.Size = New System.Drawing.Size(80, 20)
        Me.seDaysAfter.TabIndex = 2
        '
        'OutlookOptions
        '
        Me.Controls.Add(Me.lblCalendar)
        Me.Controls.Add(Me.cbCalendarFolderPaths)
        Me.Controls.Add(Me.lblDaysBefore)
        Me.Controls.Add(Me.seDaysBefore)
        Me.Controls.Add(Me.lblDaysAfter)
        Me.Controls.Add(Me.seDaysAfter)
        Me.Name = "OutlookOptions"
        Me.Size = New System.Drawing.Size(521, 616)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCalendar As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbCalendarFolderPaths As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblDaysBefore As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seDaysBefore As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblDaysAfter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seDaysAfter As DevExpress.XtraEditors.SpinEdit

End Class
