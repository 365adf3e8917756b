Imports System.Data.SqlServerCe
Imports System.IO

' A fresh solo database made by Config.CreateSoloDatabase in a temporary folder, and the plain ways the
' tests read and write it.
Friend Module SoloDatabase

    Friend Function NewConnectionString() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Return "Data Source=" & Path.Combine(folder, "vellaLix.sdf") & ";Password=x"
    End Function

    Friend Function Open() As SqlCeConnection
        Dim connectionString As String = NewConnectionString()
        MPLicense.Config.CreateSoloDatabase(connectionString)
        Dim con As New SqlCeConnection(connectionString)
        con.Open()
        Return con
    End Function

    ' Runs sql with its "?" marks bound by position, as the solo adapters do.
    Friend Sub Execute(ByVal con As SqlCeConnection, ByVal sql As String, ByVal ParamArray values() As Object)
        Using cmd As New SqlCeCommand With {.CommandText = sql, .Connection = con}
            For Each value As Object In values
                cmd.Parameters.Add(New SqlCeParameter("p", SqlDbType.NVarChar) With {.Value = value})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Friend Function Query(ByVal con As SqlCeConnection, ByVal sql As String) As DataTable
        Dim table As New DataTable()
        Using adapter As New SqlCeDataAdapter()
            adapter.SelectCommand = New SqlCeCommand With {.CommandText = sql, .Connection = con}
            adapter.Fill(table)
        End Using
        Return table
    End Function

End Module
