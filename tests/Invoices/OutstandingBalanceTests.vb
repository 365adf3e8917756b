Imports System.IO
Imports Xunit

' The Outstanding Balance report (J77, Reports › "Outstanding Balance"), on a fresh solo database
' made from the shipped schema. The program's settings are given to a domain of their own.
Public Class OutstandingBalanceTests

    Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.OutstandingBalance).Assembly.Location
    Private Shared ReadOnly Owing As New Guid("33333333-3333-3333-3333-333333333333")
    Private Shared ReadOnly PaidUp As New Guid("44444444-4444-4444-4444-444444444444")

    ' A client's invoices less their payments is what they owe; a client who paid in full is left
    ' out, and this month's unpaid invoice stands in the Current band.
    <Fact>
    Public Sub Report_ListsWhatEachClientOwes()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests.Balance"
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("balance", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
            domain.DoCallBack(AddressOf RunReport)
            Assert.Equal(New Object() {1, Owing.ToString(), 70D, 100D}, domain.GetData("result"))
        Finally
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests.Balance", False)
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Sub RunReport()
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
        vellaLix.UI.My.MyApplication.ConnectData()
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            For Each client As Guid In {Owing, PaidUp}
                SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Ann', 'Smith', 1)", client.ToString())
                SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime]) VALUES (?, ?, 2, 100, ?)", Guid.NewGuid().ToString(), client.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            Next
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime]) VALUES (?, ?, 1, 30, ?)", Guid.NewGuid().ToString(), Owing.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime]) VALUES (?, ?, 1, 100, ?)", Guid.NewGuid().ToString(), PaidUp.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
        End Using
        Using view As New vellaLix.UI.OutstandingBalance
            Dim balances As DataTable = CType(view.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().Single().DataSource, DataTable)
            AppDomain.CurrentDomain.SetData("result", New Object() {balances.Rows.Count, balances.Rows(0)("ClientGUID").ToString(),
                                                                  CDec(balances.Rows(0)("Outstanding")), CDec(balances.Rows(0)("Current"))})
        End Using
    End Sub

End Class
