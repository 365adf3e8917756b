' Supplies the framework's base context with this project's configuration, Enterprise Library
' configuration source, data adapter factory and transaction objects. A shared Instance offers one
' ready context, and each transaction request returns a new DeklaritTransaction, with or without
' an isolation level.
Imports Deklarit.EnterpriseLibrary
Namespace MPBF.SQL
Public Class BusinessFrameworkContext
    Inherits Deklarit.Configuration.BusinessFrameworkContextBase
    Public Shared Instance As New BusinessFrameworkContext()

    Public Sub New()
    End Sub

#Region " Overrides Methods "

    Public Overrides ReadOnly Property DeklaritConfiguration() As Deklarit.Configuration.IDeklaritConfiguration
        Get
            Return Configuration.Instance
        End Get
    End Property

    Public Overrides ReadOnly Property EnterpriseLibraryConfigurationSource() As Object
        Get
            Return EnterpriseLibrary.Instance.ConfigurationContext
        End Get
    End Property

    Public Overrides ReadOnly Property DataAdapterFactory() As Object
        Get
            Return vellaLix.MPBF.DataAdapterFactory.Provider
        End Get
    End Property

    Public Overrides Function GetDeklaritTransaction() As Deklarit.Data.IDeklaritTransaction
        Return New DeklaritTransaction()
    End Function

    ''' <summary>
    ''' The isolation level is passed straight to the new transaction, while the parameterless
    ''' overload leaves it to that type's default.
    ''' </summary>
    Public Overrides Function GetDeklaritTransaction(ByVal isolationLevel As System.Data.IsolationLevel) As Deklarit.Data.IDeklaritTransaction
        Return New DeklaritTransaction(isolationLevel)
    End Function

#End Region
End Class
End Namespace
