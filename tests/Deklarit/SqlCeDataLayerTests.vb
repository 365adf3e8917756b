Imports System.Data.SqlServerCe
Imports System.IO
Imports Xunit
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

End Class
