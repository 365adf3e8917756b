' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: the error the engine raises.
Namespace System.Data.SqlServerCe
    Public Class SqlCeException
        Inherits Global.System.Data.Common.DbException

        Public Sub New(ByVal message As String, ByVal inner As Global.System.Exception)
            MyBase.New(message, inner)
        End Sub
    End Class
End Namespace
