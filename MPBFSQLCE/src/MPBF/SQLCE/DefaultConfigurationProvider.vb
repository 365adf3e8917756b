' Supplies the connection string by trying, in order, the "ConnectionString" entry of the config
' file's connectionStrings section, an appSettings key of the same name, a value passed to
' SetConnectionString, and finally a built-in fallback string.
Imports System.Configuration
Imports Deklarit.Configuration
Namespace MPBF.SQLCE
Public Class DefaultConfigurationProvider
    Implements IConfigurationProvider


    Private m_ConnectionString As String
    ''' <summary>
    ''' This value is used only when neither config entry exists, so it cannot override the config
    ''' file.
    ''' </summary>
    Public Sub SetConnectionString(sConnStr As String)
        m_ConnectionString = sConnStr
    End Sub

    Public ReadOnly Property ConnectionString() As String Implements IConfigurationProvider.ConnectionString
        Get
            Dim s As String = Nothing
            If System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString") IsNot Nothing Then
                s = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString
            ElseIf System.Configuration.ConfigurationManager.AppSettings("ConnectionString") IsNot Nothing Then
                s = System.Configuration.ConfigurationManager.AppSettings("ConnectionString")
            End If
            If s Is Nothing Then
                ' Nothing and an empty string both count as unset here and fall through to the
                ' built-in string.
                If m_ConnectionString Is Nothing OrElse m_ConnectionString.Length = 0 Then
                    s = "Data Source=M:\vellaLix.sdf;Password=<password>;Persist Security Info=True"
                Else
                    s = m_ConnectionString
                End If
            End If
            Return s
        End Get
    End Property
End Class
End Namespace
