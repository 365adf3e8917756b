' Stand-in for DevExpress XPO: the connection providers' connection strings, which XpoDefault reads back.
Namespace DevExpress.Xpo.DB
    Public Class MSSqlConnectionProvider
        Public Const XpoProviderTypeString As String = "MSSqlServer"

        Public Shared Function GetConnectionString(ByVal server As String, ByVal userId As String, ByVal password As String, ByVal database As String) As String
            Return String.Format("XpoProvider={0};Data Source={1};User ID={2};Password={3};Initial Catalog={4}", XpoProviderTypeString, server, userId, password, database)
        End Function
    End Class

    Public Class MSSqlCEConnectionProvider
        Public Const XpoProviderTypeString As String = "MSSqlServerCE"

        Public Shared Function GetConnectionString(ByVal database As String, ByVal password As String) As String
            Return String.Format("XpoProvider={0};Data Source={1};Password={2}", XpoProviderTypeString, database, password)
        End Function
    End Class
End Namespace
