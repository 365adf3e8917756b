Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Merging duplicate client records (System › "Merge Client Records..."), on a fresh solo database
' made from the shipped schema. The program's settings are given to a domain of their own.
Public Class ClientMergeTests

    Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.ClientMergeView).Assembly.Location
    Private Shared ReadOnly Keep As New Guid("11111111-1111-1111-1111-111111111111")
    Private Shared ReadOnly Duplicate As New Guid("22222222-2222-2222-2222-222222222222")

    ' The duplicate's appointment moves to the record kept, the kept record takes the birth date only
    ' the duplicate had, and the duplicate is deleted.
    <Fact>
    Public Sub Merge_MovesTheDuplicatesRecordsToTheClientKeptAndDeletesIt()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests.Merge"
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("merge", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
            domain.DoCallBack(AddressOf Merge)
            Assert.Equal(New Object() {1, Keep.ToString(), New Date(1980, 5, 17)}, domain.GetData("result"))
        Finally
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests.Merge", False)
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Sub Merge()
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
        vellaLix.UI.My.MyApplication.ConnectData()
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Ann', 'Smith', 1)", Keep.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [DateOfBirth]) VALUES (?, 'Ann', 'Smyth', 1, '1980-05-17')", Duplicate.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID]) VALUES (?, ?)", Guid.NewGuid().ToString(), Duplicate.ToString())
        End Using
        ' The merge ends with a message, which is answered.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each message As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso Not TypeOf f Is vellaLix.UI.ClientMergeView).ToList()
                                        message.Close()
                                    Next
                                End Sub
        answer.Start()
        Using view As New vellaLix.UI.ClientMergeView
            view.Show()
            Dim merger As vellaLix.UI.ClientMerger = view.Controls.OfType(Of vellaLix.UI.ClientMerger)().Single()
            merger.ddRecordToKeep.EditValue = Keep
            merger.ddRecordToRemove.EditValue = Duplicate
            merger.btnMerge.PerformClick()
        End Using
        answer.Stop()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            AppDomain.CurrentDomain.SetData("result", New Object() {
                SoloDatabase.Query(con, "SELECT [ClientGUID] FROM [Client]").Rows.Count,
                SoloDatabase.Query(con, "SELECT [ClientGUID] FROM [Appointments]").Rows(0)(0).ToString(),
                CDate(SoloDatabase.Query(con, "SELECT [DateOfBirth] FROM [Client]").Rows(0)(0))})
        End Using
    End Sub

End Class
