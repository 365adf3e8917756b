' Stand-in for the Deklarit runtime: the configuration of the data tier, the engine it runs on, and the
' base of the project's business framework context.
Namespace Deklarit.Configuration

    Public Enum DatabaseEngineType
        SQLServer
        SQLCE2
        SQLCE = SQLCE2
    End Enum

    Public Interface IDeklaritConfiguration
        Property ConfigurationProvider() As IConfigurationProvider
        ReadOnly Property ConnectionString() As String
        ReadOnly Property DatabaseEngineType() As DatabaseEngineType
        Function GetConnection() As IDbConnection
    End Interface

    ''' <summary>The configuration of the data tier for the whole process.</summary>
    Public NotInheritable Class Configuration
        Private Sub New()
        End Sub

        Public Shared Property Instance() As IDeklaritConfiguration
    End Class

    ''' <summary>A data adapter factory that carries the data tier's configuration.</summary>
    Public Interface IConnectedDataAdapterFactory
        Property EnterpriseLibraryConfigurationContext() As Object
        Property IDeklaritConfiguration() As IDeklaritConfiguration
    End Interface

    ''' <summary>What a project's business framework context offers: its configuration, factory and transactions.</summary>
    Public MustInherit Class BusinessFrameworkContextBase
        Public MustOverride ReadOnly Property DeklaritConfiguration() As IDeklaritConfiguration
        Public MustOverride ReadOnly Property EnterpriseLibraryConfigurationSource() As Object
        Public MustOverride ReadOnly Property DataAdapterFactory() As Object
        Public MustOverride Function GetDeklaritTransaction() As Deklarit.Data.IDeklaritTransaction
        Public MustOverride Function GetDeklaritTransaction(ByVal isolationLevel As IsolationLevel) As Deklarit.Data.IDeklaritTransaction
    End Class

End Namespace

Namespace Deklarit.Utils

    Public NotInheritable Class Configuration
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property ConnectionString() As String
            Get
                Return Deklarit.Configuration.Configuration.Instance.ConnectionString
            End Get
        End Property
    End Class

End Namespace

Namespace Deklarit.EnterpriseLibrary

    ''' <summary>The Enterprise Library configuration context the data adapter factories share.</summary>
    Public NotInheritable Class EnterpriseLibrary
        Public Shared ReadOnly Instance As New EnterpriseLibrary()

        Private Sub New()
        End Sub

        Public Property ConfigurationContext() As Object
    End Class

End Namespace
