' The names Config and MPLicense use and no file declared: the registry value names under the
' registry bases, the licence manager's program and check argument, the licence registry names and the
' licence check's messages.
Partial Public Class Config

    Public Const gk_IsNetworkVersion As String = "IsNetworkVersion"
    Public Const gk_DatabaseUsername As String = "DatabaseUsername"
    Public Const gk_DatabasePassword As String = "DatabasePassword"
    Public Const gK_ComputerSyncs As String = "ComputerSyncs"
    Public Const gk_UseFileSyncTransport As String = "UseFileSyncTransport"
    Public Const gK_LocalDocumentStorage As String = "LocalDocumentStorage"
    Public Const gK_RemoteDocumentStorage As String = "RemoteDocumentStorage"
    Public Const gK_UserFiles As String = "UserFiles"
    Public Const gK_ConnectionSettings As String = "ConnectionSettings"
    Public Const gk_NextClientIDInt As String = "NextClientIDInt"
    Public Const gk_ArgusDBLocation As String = "ArgusDBLocation"
    Public Const gk_ArgusDBPassword As String = "ArgusDBPassword"
    Public Const gk_ArgusComputerName As String = "ArgusComputerName"

    ' The local SQL Server's instance name (getInstanceName).
    Public Const SQLQUERY_CONNECT As String = "SELECT @@SERVICENAME"

    ' The licence manager beside the program, and its argument for the licence check (exit code 1011
    ' when the licence is full and valid).
    Public Shared ReadOnly OEMSaverPath As String = System.IO.Path.DirectorySeparatorChar & "MPLicenseManager.exe"
    Public Const OEMSaver_CheckLicense As String = "checklicense"

    ' The licence under RegistryBase_App: its key, the activation value and the subscription flag the
    ' licence manager writes. Full licence keys begin with "A".
    Public Const Registry_LicenseKey As String = "\Storage"
    Public Const Registry_License As String = "Act"
    Public Const Registry_IsSubscription As String = "Subscription"
    Public Const License_Full As String = "A"

    Public Const DCA_Title As String = "vellaLix"
    Public Const DCA_ErrorTitle As String = "Licence check"
    Public Const DCA_ErrorMessage As String = "{0} could not check its licence: {1}"
    Public Const DCA_No32bitFound As String = "The licence manager could not find the 32-bit components it needs."

End Class
