' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: the error the engine raises.
Namespace System.Data.SqlServerCe
    <Serializable>
    Public Class SqlCeException
        Inherits Global.System.Data.Common.DbException

        Public Sub New(ByVal message As String, ByVal inner As Global.System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
End Namespace
