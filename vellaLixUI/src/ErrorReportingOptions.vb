Imports vellaLix.MPPresenter


Public Class ErrorReportingOptions

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Shows the stored LANNEVEL choices.
    ''' </summary>
    Sub LoadSettings()
        chkCheckForUpdates.EditValue = My.MyApplication.LANNEVEL.CheckForUpdatesOnStartup
        chkIncludeEmailAddressWithErrorReport.EditValue = My.MyApplication.LANNEVEL.IncludeEmailInErrorReports
        chkSendErrorEmail.EditValue = My.MyApplication.LANNEVEL.SendErrorReport
    End Sub

    ''' <summary>
    ''' Without an earlier LoadSettings, all three boxes keep their designer default of checked, so
    ''' this saves True for each.
    ''' </summary>
    Sub SaveSettings()

        With My.MyApplication.LANNEVEL
            .CheckForUpdatesOnStartup = CBool(chkCheckForUpdates.EditValue)
            .IncludeEmailInErrorReports = CBool(chkIncludeEmailAddressWithErrorReport.EditValue)
            .SendErrorReport = CBool(chkSendErrorEmail.EditValue)
        End With
    End Sub

End Class
