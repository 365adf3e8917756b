Namespace MPBF.SQLCE
''' <summary>
'''  Provides an access mechanism for Business Framework context-specific methods and properties for SQLCE implementation.
''' </summary>
Public Class BusinessFrameworkContext
    Inherits Deklarit.Configuration.BusinessFrameworkContextBase

    ''' <summary>
    ''' Provides a singleton instance.
    ''' </summary>
    Public Shared Instance As New BusinessFrameworkContext

    ''' <summary>
    ''' These overrides hand back shared instances rather than creating one per call.
    ''' </summary>
    Public Overrides ReadOnly Property DeklaritConfiguration() As Deklarit.Configuration.IDeklaritConfiguration
        Get
            Return Configuration.Instance

        End Get
    End Property

    Public Overrides ReadOnly Property EnterpriseLibraryConfigurationSource() As Object
        Get
            Return Deklarit.EnterpriseLibrary.EnterpriseLibrary.Instance.ConfigurationContext

        End Get
    End Property

    Public Overrides ReadOnly Property DataAdapterFactory() As Object
        Get
            ' Global is needed because inside this class the bare name DataAdapterFactory resolves
            ' to this property.
            Return Global.vellaLix.MPBF.DataAdapterFactory.Provider
        End Get
    End Property

    ' =======================================================================
    ' GetDeklaritTransaction()
    ' =======================================================================
    ''' <summary>
    ''' Returns an Deklarit enabled Business Framework Transaction object
    ''' </summary>
    ''' <returns>Deklarit Transaction object</returns>
    ''' <remarks>
    ''' It is recommended that if called inside the scope of a using() statement, the caller consumes the interface rather than the class.
    ''' That is, at least the object creator uses Dim t as BusinessFrameworkTransaction instead of Dim t as new BusinessFrameworkTransaction.
    ''' This way, it will be harder for the caller to misuse t.
    ''' </remarks>
    Public Overrides Function GetDeklaritTransaction() As Deklarit.Data.IDeklaritTransaction

        ' Every call returns a new transaction, so callers never share one; the caller owns what
        ' it gets.
        Return New DeklaritTransaction()

    End Function

    ''' <summary>
    ''' Same as the parameterless overload, passing the requested isolation level to the new
    ''' transaction.
    ''' </summary>
    Public Overrides Function GetDeklaritTransaction(ByVal isolationLevel As System.Data.IsolationLevel) As Deklarit.Data.IDeklaritTransaction

        Return New DeklaritTransaction(isolationLevel)

    End Function

End Class
End Namespace
