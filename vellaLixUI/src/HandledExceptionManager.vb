''' <summary>
''' Reports an error the program has caught and carries on after: the report goes to the program's log
''' (My.Application.Log), with the user's e-mail address when the error-reporting options include it, and is
''' shown to the user as well unless it is silent.
''' </summary>
Public NotInheritable Class HandledExceptionManager

    Public Shared Sub ReportBug(ByVal message As String, ByVal silent As Boolean)
        Dim from As String = ""
        If My.MyApplication.LANNEVEL.IncludeEmailInErrorReports AndAlso My.MyApplication.UserDetails IsNot Nothing AndAlso Not My.MyApplication.UserDetails.IsUserEmailAddressNull Then
            from = " (" & My.MyApplication.UserDetails.UserEmailAddress & ")"
        End If
        My.Application.Log.WriteEntry(String.Format("{0}: {1}{2}: {3}", Now, My.MyApplication.UserName, from, message), TraceEventType.Error)
        If Not silent Then DevExpress.XtraEditors.XtraMessageBox.Show(message, "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
