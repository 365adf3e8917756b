' Stand-in for the Deklarit runtime: the handler for SQL Server Compact.
Namespace Deklarit.Data

    ''' <summary>SQL Server Compact, through System.Data.SqlServerCe.</summary>
    Public Class SqlCeHandler
        Inherits DbmsHandler

        Public Overrides Function NewConnection(ByVal connectionString As String) As IDbConnection
            Return New System.Data.SqlServerCe.SqlCeConnection(connectionString)
        End Function
    End Class

End Namespace
