' The Options screen's Outlook tab (OptionsView holds it as outlookOptions, which the first commit does
' not hold): the Outlook calendar the appointment book exports to, and how many days before and after
' today it exports.
Public Class OutlookOptions

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the stored LANNEVEL choices; the stored calendar is offered in the list.
    ''' </summary>
    Sub LoadSettings()
        With My.MyApplication.LANNEVEL
            cbCalendarFolderPaths.Properties.Items.Clear()
            If Not String.IsNullOrEmpty(.OutlookCalendarPath) Then cbCalendarFolderPaths.Properties.Items.Add(.OutlookCalendarPath)
            cbCalendarFolderPaths.EditValue = .OutlookCalendarPath
            seDaysBefore.EditValue = .OutlookSyncDaysBefore
            seDaysAfter.EditValue = .OutlookSyncDaysAfter
        End With
    End Sub

    ''' <summary>
    ''' Stores the days; OptionsView stores the calendar from cbCalendarFolderPaths.
    ''' </summary>
    Sub SaveSettings()
        With My.MyApplication.LANNEVEL
            .OutlookSyncDaysBefore = CInt(seDaysBefore.EditValue)
            .OutlookSyncDaysAfter = CInt(seDaysAfter.EditValue)
        End With
    End Sub

End Class
