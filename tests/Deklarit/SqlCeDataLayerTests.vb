Imports System.Data.SqlServerCe
Imports System.IO
Imports Xunit
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE

' The solo version's data layer (007, MPBFSQLCE) on the Deklarit stand-in, over a fresh database file.
Public Class SqlCeDataLayerTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly connectionString As String

    Public Sub New()
        Directory.CreateDirectory(folder)
        connectionString = "Data Source=" & Path.Combine(folder, "vellaLix.sdf")
        Dim provider As New DefaultConfigurationProvider()
        provider.SetConnectionString(connectionString)
        Configuration.ConfigurationProvider = provider
        Execute("CREATE TABLE [MaritalStatus] ([MaritalStatusGUID] uniqueidentifier NOT NULL PRIMARY KEY, [MaritalStatus] nvarchar(50))")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    Private Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection As New SqlCeConnection(connectionString)
            connection.Open()
            Using command As IDbCommand = connection.CreateCommand()
                command.CommandText = sql
                For Each value As Object In values
                    command.Parameters.Add(New SqlCeParameter("", SqlDbType.NVarChar) With {.Value = value})
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Function Stored() As MaritalStatusDataSet
        Dim data As New MaritalStatusDataSet()
        Dim adapter As IMaritalStatusDataAdapter = New MaritalStatusDataAdapter()
        adapter.Fill(data)
        Return data
    End Function

    <Fact>
    Public Sub ReaderOpensTheRowOfItsKey()
        Dim married As Guid = Guid.NewGuid()
        Execute("INSERT INTO [MaritalStatus] VALUES (?, ?)", Guid.NewGuid(), "Single")
        Execute("INSERT INTO [MaritalStatus] VALUES (?, ?)", married, "Married")

        Dim reader As New MaritalStatusDataReader()
        Dim rows As IDataReader = reader.OpenByMaritalStatusGUID(married)
        Assert.True(rows.Read())
        Assert.Equal("Married", rows.GetString(1))
        Assert.False(rows.Read())
        reader.Close()
    End Sub

    <Fact>
    Public Sub AddedRowsAreSavedAndFilledBack()
        Dim data As New MaritalStatusDataSet()
        Dim married As Guid = data.MaritalStatus.AddMaritalStatusRow("Married").MaritalStatusGUID
        data.MaritalStatus.AddMaritalStatusRow("Single")
        Dim adapter As IMaritalStatusDataAdapter = New MaritalStatusDataAdapter()
        adapter.Update(data)

        Dim one As New MaritalStatusDataSet()
        Assert.True(adapter.FillByMaritalStatusGUID(one, married))
        Assert.Equal("Married", one.MaritalStatus(0).MaritalStatus)
        Assert.Equal(married, one.MaritalStatus(0).MaritalStatusGUID)
        Assert.Equal(2, Stored().MaritalStatus.Count)
        Assert.Equal(2, adapter.GetRecordCount())
    End Sub

    <Fact>
    Public Sub ChangedAndDeletedRowsAreSaved()
        Dim widowed As Guid = Guid.NewGuid()
        Dim unmarried As Guid = Guid.NewGuid()
        Execute("INSERT INTO [MaritalStatus] VALUES (?, ?)", widowed, "Widow")
        Execute("INSERT INTO [MaritalStatus] VALUES (?, ?)", unmarried, "Single")
        Dim data As MaritalStatusDataSet = Stored()
        data.MaritalStatus.FindByMaritalStatusGUID(widowed).MaritalStatus = "Widowed"
        data.MaritalStatus.FindByMaritalStatusGUID(unmarried).Delete()
        Dim adapter As IMaritalStatusDataAdapter = New MaritalStatusDataAdapter()
        adapter.Update(data)

        Dim saved As MaritalStatusDataSet = Stored()
        Assert.Equal(1, saved.MaritalStatus.Count)
        Assert.Equal("Widowed", saved.MaritalStatus(0).MaritalStatus)
    End Sub

    <Fact>
    Public Sub FillPageSkipsAndLimitsInKeyOrder()
        Dim keys As New List(Of Guid)
        For i As Integer = 1 To 5
            keys.Add(Guid.NewGuid())
            Execute("INSERT INTO [MaritalStatus] VALUES (?, ?)", keys(i - 1), "Status " & i)
        Next
        keys.Sort(Function(a, b) String.CompareOrdinal(a.ToString(), b.ToString()))
        Dim data As New MaritalStatusDataSet()
        Dim adapter As IMaritalStatusDataAdapter = New MaritalStatusDataAdapter()
        adapter.FillPage(data, 1, 2)

        Assert.Equal(2, data.MaritalStatus.Count)
        Assert.Equal(keys(1), data.MaritalStatus(0).MaritalStatusGUID)
        Assert.Equal(keys(2), data.MaritalStatus(1).MaritalStatusGUID)
    End Sub

    <Fact>
    Public Sub MissingKeyIsNotFound()
        Dim adapter As IMaritalStatusDataAdapter = New MaritalStatusDataAdapter()
        Dim data As New MaritalStatusDataSet()
        Assert.False(adapter.FillByMaritalStatusGUID(data, Guid.NewGuid()))
        Dim refused = Assert.Throws(Of MaritalStatusDataAdapter.MaritalStatusNotFoundException)(Sub() adapter.Fill(data, Guid.NewGuid()))
        Assert.Contains("Marital Status", refused.Message)
    End Sub

    <Fact>
    Public Sub DuplicateKeyIsRefusedAndTheWholeSaveRolledBack()
        Dim married As Guid = Guid.NewGuid()
        Execute("INSERT INTO [MaritalStatus] VALUES (?, ?)", married, "Married")
        Dim data As New MaritalStatusDataSet()
        data.MaritalStatus.AddMaritalStatusRow("Single")
        data.MaritalStatus.AddMaritalStatusRow("Married again").MaritalStatusGUID = married
        Dim adapter As IMaritalStatusDataAdapter = New MaritalStatusDataAdapter()

        Assert.Throws(Of MaritalStatusDataAdapter.MaritalStatusDuplicateKeyException)(Sub() adapter.Update(data))
        Dim saved As MaritalStatusDataSet = Stored()
        Assert.Equal(1, saved.MaritalStatus.Count)
        Assert.Equal("Married", saved.MaritalStatus(0).MaritalStatus)
    End Sub

End Class
