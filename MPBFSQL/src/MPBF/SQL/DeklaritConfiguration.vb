' Implements IDeklaritConfiguration for SQL Server. The connection string comes from a replaceable
' configuration provider, which starts as a DefaultConfigurationProvider, and GetConnection turns
' that string into a connection through the SQL Server 2005 handler. The engine type is always
' SQLServer, whatever the provider returns.
#if _MyType <> "Empty" Then
Imports Deklarit.Configuration
Imports Deklarit.Data
Imports System.Data

Namespace MPBF.SQL
Public Class DeklaritConfiguration	
	Implements Deklarit.Configuration.IDeklaritConfiguration
	

    #Region "Declarations"
		Private m_ConfigurationProvider As Deklarit.Configuration.IConfigurationProvider= new DefaultConfigurationProvider
	#End Region
	
		  #Region "Custom Configuration Instantiation"
            Public Function GetConnection() As System.Data.IDbConnection Implements Deklarit.Configuration.IDeklaritConfiguration.GetConnection
            	' Only a Nothing string gives Nothing here; an empty string still goes on to
            	' NewConnection.
            	If m_ConfigurationProvider.ConnectionString is Nothing then
                    return nothing
                Else
	                Dim dbmsHandler As Deklarit.Data.IDbmsHandler = new Deklarit.Data.SqlServer2005Handler()
                	' ConnectionString goes back through the property, so the provider is asked
                	' for the string a second time.
                	return dbmsHandler.NewConnection(ConnectionString,"System.Data.SqlClient")
                End If
            End function
        #End Region
	
	#Region "Configuration Implementation"
		Public Property ConfigurationProvider() As Deklarit.Configuration.IConfigurationProvider Implements Deklarit.Configuration.IDeklaritConfiguration.ConfigurationProvider
			Get
				Return m_ConfigurationProvider
			End Get
			Set(ByVal Value As Deklarit.Configuration.IConfigurationProvider)
				' ConnectionString and GetConnection use the provider without checking it, so the
				' value set here must not be Nothing.
				m_ConfigurationProvider = Value
			End Set
		End Property
		
		Public ReadOnly Property ConnectionString() As String Implements Deklarit.Configuration.IDeklaritConfiguration.ConnectionString
			Get
				return m_ConfigurationProvider.ConnectionString
			End Get
		End Property
		
		Public ReadOnly Property DatabaseEngineType() As Deklarit.Configuration.DatabaseEngineType Implements Deklarit.Configuration.IDeklaritConfiguration.DatabaseEngineType
			Get
			    Return Deklarit.Configuration.DatabaseEngineType.SQLServer
			End Get
		End Property

	#End Region
End Class
End Namespace
#end if
