' Gives the whole process shared access to one IDeklaritConfiguration instance and forwards the
' connection, connection string, provider and engine type to it; these members are compiled only
' when _MyType is not "Lib".
#if _MyType <> "Empty" Then

Namespace MPBF.SQL

	#if NewArch then
	''' <summary>
	'''  Configuration settings for vellaLix.MPBF in a .NET/SQL environment
	''' </summary>
	#end if

Public Class Configuration
	#if _MyType <> "Lib" Then
	#if NewArch then
	''' <summary>
	''' Sets or gets the DeklaritTier configuration instance
	''' </summary>
	#end if
	''' <summary>
	''' Public and writable; it starts as a DeklaritConfiguration, and replacing it changes what
	''' every member here returns.
	''' </summary>
	Shared public Instance As Deklarit.Configuration.IDeklaritConfiguration = New DeklaritConfiguration

    Public shared Function GetConnection() As IDbConnection	
	   return Instance.GetConnection()
    End function
    
    Public Shared Property ConfigurationProvider() As Deklarit.Configuration.IConfigurationProvider
	Get
		Return Instance.ConfigurationProvider
	End Get
	Set(ByVal Value As Deklarit.Configuration.IConfigurationProvider)
		' Sets the provider on the current Instance only; if Instance is replaced afterwards, the
		' new one does not get this provider.
		Instance.ConfigurationProvider = Value
	End Set
	End Property
	
	Public Shared ReadOnly Property ConnectionString() As string			
				Get
					Return Instance.ConnectionString
				End Get
			End Property
	
    Public Shared ReadOnly Property DatabaseEngineType() As Deklarit.Configuration.DatabaseEngineType
		Get
			Return Instance.DatabaseEngineType
		End Get
	End Property
	
	#End if
End Class
End Namespace
#end if
