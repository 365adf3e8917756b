' Checks the solo database that Config.CreateSoloDatabase builds in three ways. It makes a missing
' file with first-start rows and leaves an existing file alone. A second AppDomain, given a
' .config naming that file, has Config's option reads and both data layers reach it. Every column
' the solo adapters' SQL names exists in its schema. Each test makes its own database in a fresh
' temp folder through SoloDatabase, so no test shares a file with another.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class SoloDatabaseTests

    <Fact>
    Public Sub CreateSoloDatabase_MakesTheMissingFileWithTheFirstStartRowsAndKeepsAnExistingOne()
        Dim connectionString As String = SoloDatabase.NewConnectionString()

        Assert.True(MPLicense.Config.CreateSoloDatabase(connectionString))
        Using con As New System.Data.SqlServerCe.SqlCeConnection(connectionString)
            con.Open()
            Dim user As DataRow = SoloDatabase.Query(con, "SELECT [UserFirstname], [UserLastName], [IsAdmin], [AccessLevelID] FROM [Users] WHERE [UserID] = 1").Rows(0)
            Assert.Equal("Default User", user("UserFirstname") & " " & user("UserLastName"))
            Assert.True(CBool(user("IsAdmin")))
            ' The default user's access level must name a real AccessLevels row, not just hold a
            ' number.
            Assert.Equal(1, SoloDatabase.Query(con, "SELECT [AccessLevelID] FROM [AccessLevels] WHERE [AccessLevelID] = " & CInt(user("AccessLevelID"))).Rows.Count)
            Assert.Equal("0", SoloDatabase.Query(con, "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'BaseLocationID'").Rows(0)(0))
            ' This edit is a marker: reading "Ann" back after the second CreateSoloDatabase call
            ' proves the file was kept, since rebuilding it would restore the first-start name.
            SoloDatabase.Execute(con, "UPDATE [Users] SET [UserFirstname] = ? WHERE [UserID] = 1", "Ann")
        End Using

        Assert.False(MPLicense.Config.CreateSoloDatabase(connectionString))
        Using con As New System.Data.SqlServerCe.SqlCeConnection(connectionString)
            con.Open()
            Assert.Equal("Ann", SoloDatabase.Query(con, "SELECT [UserFirstname] FROM [Users]").Rows(0)(0))
        End Using
    End Sub

    ' On a machine whose registry says solo, Config's own commands (options, invoice numbers, the
    ' assessments) run on the solo database the .config names, and the Deklarit and XPO data layers are
    ' given the same file. The program's settings are given to a domain of their own.
    <Fact>
    Public Sub SoloVersion_ConfigReadsItsOptionsFromTheConfiguredDatabase()
        Dim connectionString As String = SoloDatabase.NewConnectionString()
        MPLicense.Config.CreateSoloDatabase(connectionString)
        Using con As New System.Data.SqlServerCe.SqlCeConnection(connectionString)
            con.Open()
            ' The option is written before the other domain starts, so that domain can only find
            ' it through the database its .config names.
            SoloDatabase.Execute(con, "INSERT INTO [OPTIONS] ([OPTION_], [VALUE]) VALUES (?, ?)", "ClientIDFormat", "MP_{0}")
        End Using
        Dim configFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".config")
        Dim settings As XElement =
            <configuration>
                <configSections>
                    <section name="MPLicense.My.MySettings" type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"/>
                </configSections>
                <connectionStrings>
                    <add name="ConnectionString" connectionString=<%= connectionString %>/>
                </connectionStrings>
                <MPLicense.My.MySettings>
                    <setting name="" serializeAs="String">
                        <value>HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests</value>
                    </setting>
                </MPLicense.My.MySettings>
            </configuration>
        settings.Save(configFile)
        ' ApplicationBase is this domain's folder so the same assemblies load, while
        ' ConfigurationFile makes the new domain read the temp .config instead of the test host's.
        Dim domain As AppDomain = AppDomain.CreateDomain("solo", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            ' DoCallBack runs a shared method in the other domain, so its results come back only
            ' through the domain's SetData and GetData slots.
            domain.DoCallBack(AddressOf ConnectAsSolo)
            Assert.Equal("MP_{0}", domain.GetData("ClientIDFormat"))
            ' Only the file path is taken from the connection string, so the checks ignore the
            ' other parts such as the password; case is ignored in the comparison.
            Dim file As String = CStr(New Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}("Data Source"))
            Assert.Contains("Data Source=" & file, CStr(domain.GetData("Deklarit")), StringComparison.OrdinalIgnoreCase)
            Assert.Contains("Data Source=" & file, CStr(domain.GetData("XPO")), StringComparison.OrdinalIgnoreCase)
        Finally
            ' Unloading in Finally keeps the domain from outliving a failed assertion. The
            ' registry tree is then removed, and False stops a missing key from throwing.
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests", False)
        End Try
    End Sub

    Private Shared Sub ConnectAsSolo()
        ' Marks the machine as solo in the registry before any Config member below is called.
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
        AppDomain.CurrentDomain.SetData("ClientIDFormat", MPLicense.Config.getDBOptionValue("ClientIDFormat"))
        AppDomain.CurrentDomain.SetData("Deklarit", New MPLicense.Config().ConnectionString)
        AppDomain.CurrentDomain.SetData("XPO", MPLicense.Config.GetXPOConn(False))
    End Sub

    ' Every column the solo adapters (007 SQLCE) insert, update or read through a table alias is in
    ' the schema.
    <Fact>
    Public Sub Schema_HoldsTheColumnsTheSoloAdaptersWriteAndRead()
        ' Maps each table to its column names, both ignoring case, to match how the adapters' SQL
        ' may spell them.
        Dim columns As New Dictionary(Of String, HashSet(Of String))(StringComparer.OrdinalIgnoreCase)
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            For Each table As DataRow In SoloDatabase.Query(con, "SELECT name FROM sqlite_master WHERE type = 'table'").Rows
                Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                ' WHERE 1 = 0 returns no rows, but Fill still gives the table its columns.
                For Each column As DataColumn In SoloDatabase.Query(con, "SELECT * FROM [" & CStr(table(0)) & "] WHERE 1 = 0").Columns
                    names.Add(column.ColumnName)
                Next
                columns(CStr(table(0))) = names
            Next
        End Using

        Dim missing As New List(Of String)
        Dim sources As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "MPBFSQLCE", "src")
        Dim files As String() = Directory.GetFiles(sources, "*.vb", SearchOption.AllDirectories).Where(Function(f) f.Contains(Path.DirectorySeparatorChar & "SQLCE" & Path.DirectorySeparatorChar)).ToArray()
        ' Guards against a wrong source path, which would otherwise let the test pass with nothing
        ' checked.
        Assert.NotEmpty(files)
        For Each file As String In files
            ' Whole-line comments are dropped, then the contents of every string literal are
            ' joined with spaces. This lets SQL split across concatenated literals still match:
            ' "INSERT INTO [Client] (" and "[FirstName])" become "INSERT INTO [Client] (
            ' [FirstName])".
            Dim sql As String = String.Join(" ", Regex.Matches(Regex.Replace(IO.File.ReadAllText(file), "(?m)^\s*'.*$", ""), """((?:[^""]|"""")*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
            Dim aliases As New Dictionary(Of String, HashSet(Of String))
            ' "[Client] T1" maps T1 to Client. An alias used for several tables in one file
            ' collects them all, and a column passes if any of them has it.
            For Each m As Match In Regex.Matches(sql, "\[(\w+)\]\s+(T\w*\d+)\b")
                If Not aliases.ContainsKey(m.Groups(2).Value) Then aliases(m.Groups(2).Value) = New HashSet(Of String)
                aliases(m.Groups(2).Value).Add(m.Groups(1).Value)
            Next
            ' Records a miss as "tables.column (file)" when no listed table holds the column; an
            ' unknown table also counts as a miss.
            Dim check = Sub(tables As IEnumerable(Of String), column As String)
                            If Not tables.Any(Function(t) columns.ContainsKey(t) AndAlso columns(t).Contains(column)) Then missing.Add(String.Join("/", tables) & "." & column & " (" & Path.GetFileName(file) & ")")
                        End Sub
            For Each m As Match In Regex.Matches(sql, "\b(T\w*\d+)\.\[(\w+)\]")
                ' Aliases never declared in this file are skipped rather than reported.
                If aliases.ContainsKey(m.Groups(1).Value) Then check(aliases(m.Groups(1).Value), m.Groups(2).Value)
            Next
            For Each m As Match In Regex.Matches(sql, "INSERT INTO \[(\w+)\]\s*\(([^)]*)\)")
                For Each c As Match In Regex.Matches(m.Groups(2).Value, "\[(\w+)\]")
                    check({m.Groups(1).Value}, c.Groups(1).Value)
                Next
            Next
            ' Only names followed by "=" in the SET part are checked; the lazy match stops at the
            ' first WHERE, so conditions after it are left out.
            For Each m As Match In Regex.Matches(sql, "UPDATE \[(\w+)\] SET (.*?) WHERE")
                For Each c As Match In Regex.Matches(m.Groups(2).Value, "\[(\w+)\]\s*=")
                    check({m.Groups(1).Value}, c.Groups(1).Value)
                Next
            Next
        Next
        ' Misses are gathered first so one failure lists every missing column.
        Assert.Empty(missing)
    End Sub

End Class
