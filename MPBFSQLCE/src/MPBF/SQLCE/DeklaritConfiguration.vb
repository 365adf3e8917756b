' Configuration gives static access to one shared DeklaritConfiguration held in Instance, and
' every static member simply delegates to it. DeklaritConfiguration starts with a
' DefaultConfigurationProvider, always reports the SQLCE2 engine, and builds connections through
' SqlCeHandler. Because readers such as ClientSupplementsDataReader take
' Configuration.ConnectionString when they open, changing Instance or its provider affects every
' later open.
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Configuration

Namespace MPBF.SQLCE

Public Class Configuration
   ''' <summary>
   ''' Instance is a public shared field, so assigning it replaces the whole configuration; the
   ''' ConfigurationProvider property below changes the provider only on whichever Instance is
   ''' current.
   ''' </summary>
   Public Shared Instance As IDeklaritConfiguration = New DeklaritConfiguration()

   Public Shared Property ConfigurationProvider As IConfigurationProvider
      Get
         Return Instance.ConfigurationProvider
      End Get
      Set(ByVal value As IConfigurationProvider)
         Instance.ConfigurationProvider = value
      End Set
   End Property
   Public Shared ReadOnly Property ConnectionString As String
      Get
         Return Instance.ConnectionString
      End Get
   End Property

   Public Shared ReadOnly Property DatabaseEngineType As DatabaseEngineType
      Get
         Return Instance.DatabaseEngineType
      End Get
   End Property

   Public Shared Function GetConnection() As IDbConnection
      Return Instance.GetConnection()
   End Function
End Class

Public Class DeklaritConfiguration
   Implements IDeklaritConfiguration


   Private m_ConfigurationProvider As IConfigurationProvider = New DefaultConfigurationProvider()

   Public Property ConfigurationProvider As IConfigurationProvider Implements IDeklaritConfiguration.ConfigurationProvider
      Get
         Return m_ConfigurationProvider
      End Get
      Set(ByVal Value As IConfigurationProvider)
         m_ConfigurationProvider = Value
      End Set
   End Property

   ''' <summary>
   ''' The provider is asked on each read rather than cached, so a provider swap takes effect on the
   ''' next connection or data store.
   ''' </summary>
   Public ReadOnly Property ConnectionString As String Implements IDeklaritConfiguration.ConnectionString
      Get
         Return m_ConfigurationProvider.ConnectionString
      End Get
   End Property
   Public ReadOnly Property DatabaseEngineType As DatabaseEngineType Implements IDeklaritConfiguration.DatabaseEngineType
      Get
         Return Deklarit.Configuration.DatabaseEngineType.SQLCE2
      End Get
   End Property

   ''' <summary>
   ''' A new SqlCeHandler is made on every call and the returned connection is not kept here, so
   ''' disposing it is up to the caller.
   ''' </summary>
   Public Function GetConnection() As IDbConnection Implements IDeklaritConfiguration.GetConnection

      Dim dbmsHandler As IDbmsHandler = New SqlCeHandler()

      Return dbmsHandler.NewConnection(ConnectionString)

   End Function
End Class

End Namespace
