' The presenters and helpers (006) that send their own SQL through the program's data settings (Config), on
' a fresh solo database that the program's .config names, in a domain of their own as the start tests do.
Imports System.IO
Imports Xunit

Namespace Presenters

    Public Class OwnSqlPresenterTests

        Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.SplashForm).Assembly.Location
        Private Const RegistryKey As String = "Software\symeLin\vellaLix.Tests.Presenters"

        ' Runs check in a domain whose settings are the program's, pointed at a new solo database.
        Private Shared Sub InProgramSettings(ByVal check As CrossAppDomainDelegate)
            Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(folder)
            Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
            Dim settings As XElement = XElement.Load(ProgramPath & ".config")
            settings.<connectionStrings>.<add>.@connectionString = "Data Source=" & Path.Combine(folder, "vellaLix.sdf")
            settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\" & RegistryKey
            settings.Save(configFile)
            Dim domain As AppDomain = AppDomain.CreateDomain("presenters", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
            Try
                domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
                domain.DoCallBack(check)
                Assert.Equal("", domain.GetData("failure"))
            Finally
                AppDomain.Unload(domain)
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RegistryKey, False)
                Directory.Delete(folder, True)
            End Try
        End Sub

        Private Shared Sub Connect()
            Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
            Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
            vellaLix.UI.My.MyApplication.ConnectData()
        End Sub

        Private Shared Sub Execute(ByVal sql As String)
            Using con As New System.Data.SqlServerCe.SqlCeConnection("Data Source=" & CStr(AppDomain.CurrentDomain.GetData("database")))
                con.Open()
                Using command As New System.Data.SqlServerCe.SqlCeCommand(sql, con)
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ' J79: past appointments of clients that no invoice item names are listed, newest first, with
        ' the client's and the practitioner's names joined.
        <Fact>
        Public Sub AppointmentsNotInvoiced_ListsThePastAppointmentsNoInvoiceNames()
            InProgramSettings(AddressOf AppointmentsNotInvoiced)
        End Sub

        Private Shared Sub AppointmentsNotInvoiced()
            Dim failure As String = ""
            Try
                Connect()
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301', 'Ann', 'Lee', 1)")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, AppointmentCancelled) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3311', '2024-03-01 09:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0)")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, AppointmentCancelled) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3312', '2024-04-01 09:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0)")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, AppointmentCancelled) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3313', '2099-01-01 09:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0)")
                Execute("INSERT INTO InvoicesItems (InvoiceItemGUID, InvoiceItemAppointmentGUID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3321', '3f2504e0-4f89-11d3-9a0c-0305e82c3312')")

                Dim list As DataTable = New vellaLix.MPPresenter.AppointmentsNotInvoicedPresenter().GetAppointmentsNotInvoiced()
                Dim row As DataRow = Assert.Single(list.Rows.Cast(Of DataRow))
                Assert.Equal(New Guid("3f2504e0-4f89-11d3-9a0c-0305e82c3311"), row("AppointmentGUID"))
                Assert.Equal("Ann Lee", row("ClientFirstLastName"))
                Assert.Equal("Lee, Ann", row("ClientLastFirstName"))
                Assert.Equal("Default User", row("PractitionerFullName"))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' J15: the refresh check reads when the appointments last changed, all of them or one.
        <Fact>
        Public Sub ClientState_ReadsWhenTheAppointmentsLastChanged()
            InProgramSettings(AddressOf LastAppointmentUpdate)
        End Sub

        Private Shared Sub LastAppointmentUpdate()
            Dim failure As String = ""
            Try
                Connect()
                Assert.Equal(Date.MinValue, vellaLix.MPPresenter.ClientState.getLastAppointmentUpdateTime())
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentLastUpdated) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3311', '2024-03-01 09:15:00')")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentLastUpdated) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3312', '2024-05-02 10:30:00')")
                Assert.Equal(#2024-05-02 10:30:00#, vellaLix.MPPresenter.ClientState.getLastAppointmentUpdateTime())
                Assert.Equal(#2024-03-01 09:15:00#, vellaLix.MPPresenter.ClientState.getLastAppointmentUpdateTime(New Guid("3f2504e0-4f89-11d3-9a0c-0305e82c3311")))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

    End Class

End Namespace
