Imports System.Data.SqlServerCe
Imports Xunit

Public Class SqlCeConnectionTests

    ' The data layers hold their own connections to the solo database: one writes while another
    ' still reads.
    <Fact>
    Public Sub SecondConnection_WritesWhileTheFirstIsReading()
        Using reading As SqlCeConnection = SoloDatabase.Open(), reader As IDataReader = New SqlCeCommand With {.CommandText = "SELECT [ContactTypeID] FROM [ContactTypes]", .Connection = reading}.ExecuteReader()
            Assert.True(reader.Read())
            Using writing As New SqlCeConnection(reading.ConnectionString)
                writing.Open()
                SoloDatabase.Execute(writing, "INSERT INTO [ContactTypes] ([ContactTypeID], [ContactType]) VALUES (?, ?)", 5, "Fax")
            End Using
        End Using
    End Sub

End Class
