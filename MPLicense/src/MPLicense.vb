' Decides license status in two ways: by running an external helper program and reading its exit
' code, or by reading a license string and subscription flag from the registry. GetSetLicense
' fills the shared License field, which HasFullLicense and GetLicense read right after calling it.
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Public Class MPLicense

    Private Shared License As String

    Public Shared Function CheckLicense2() As Boolean
        Try
            ' The helper's path is the startup folder joined with a configured relative path, and
            ' WaitForExit blocks until the helper ends.
            Dim Process As Process = Process.Start(Application.StartupPath & Config.OEMSaverPath, Config.OEMSaver_CheckLicense)

            Process.WaitForExit()
            ' Only exit code 1011 returns True; 1020 shows a message and then returns False, and
            ' any other code returns False silently.
            If Process.ExitCode = 1011 Then
                Return True
            End If
            If Process.ExitCode = 1020 Then
                XtraMessageBox.Show(Config.DCA_No32bitFound, Config.DCA_Title, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(String.Format(Config.DCA_ErrorMessage, Config.DCA_Title, ex.Message), Config.DCA_ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return False
    End Function
    Public Shared Function HasFullLicense() As Boolean
        License = ""
        GetSetLicense()
        ' Only the stored value is uppercased, so the prefix in Config.License_Full must already
        ' be uppercase to match.
        Return License.ToUpper().StartsWith(Config.License_Full)


    End Function

    Public Shared Function GetLicense() As String
        GetSetLicense()
        Return License
    End Function

    Public Shared Function IsSubscription() As Boolean
        ' If the value is absent, the default 0 converts to False.
        Return CBool(My.Computer.Registry.GetValue(Config.RegistryBase_App & Config.Registry_LicenseKey, Config.Registry_IsSubscription, 0))
    End Function

    Private Shared Sub GetSetLicense()
        ' If the value is absent, License is set to the empty-string default.
        License = CStr(My.Computer.Registry.GetValue(Config.RegistryBase_App & Config.Registry_LicenseKey, Config.Registry_License, ""))
    End Sub
End Class
