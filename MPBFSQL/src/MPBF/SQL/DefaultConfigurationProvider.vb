#if _MyType <> "Empty" Then

imports Deklarit.Configuration
imports System.Data.SqlClient
imports System.Configuration

Namespace MPBF.SQL
''' <summary>
''' Lookup order: the connectionStrings entry "ConnectionString", then the appSettings key
''' "ConnectionString", then the value from SetConnectionString, then the built-in local default. It
''' never returns Nothing.
''' </summary>
Public Class DefaultConfigurationProvider
	Implements Deklarit.Configuration.IConfigurationProvider	
	#Region "Declarations"
		dim m_ConnectionString as String
	#end region
	
	#Region "Constructor"
		#if NewArch then
		''' <summary>
		''' DefaultConfigurationProvider constructor
		''' </summary>
		''' <remarks>
		''' This constructor is called if <see cref="Configuration.ConfigurationProvider">ConfigurationProvider</see> 
		''' has not been changed by the developer
		''' </remarks>
		#end if
		Public Sub New()
		End Sub	
		#if NewArch then
		''' <summary>
		''' Sets the fallback connection string
		''' </summary>
		''' <param name="sConnStr">The new connection string</param>
		''' <remarks>
		''' This value is used only when no "ConnectionString" entry is found in the
		''' connection strings or the application settings of the configuration file.
		''' </remarks>
		#end if
		public sub SetConnectionString(sConnStr as String)
			m_ConnectionString = sConnStr
		end sub
		
	#End Region
	#Region "Configuration Implementation"
		Public ReadOnly Property ConnectionString() As String Implements Deklarit.Configuration.IConfigurationProvider.ConnectionString
			Get
			Dim cString as String = nothing			
			' Configuration is read on every get, so nothing is cached. An entry that is present
			' but empty is returned as it is.
			If System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString") IsNot Nothing Then
		        cString = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString
		    ElseIf System.Configuration.ConfigurationManager.AppSettings("ConnectionString") IsNot Nothing Then
		        cString = System.Configuration.ConfigurationManager.AppSettings("ConnectionString")
			End If
			
			If cString Is Nothing Then
				' A fallback that is Nothing or has zero length counts as unset.
				If m_ConnectionString is nothing OrElse m_ConnectionString.length = 0 then
					cString = "Data Source=.\SQL2008;Initial Catalog=vellaLixDevEMPTY;Integrated Security=True"
				else
					cString = m_ConnectionString
				end if
			End If
				
				Return cString
			End Get
		End Property
		
	#End Region
End Class
End Namespace
#End If
