' Holds the resource managers, connection, store and delete flag, along with the helpers that set
' up this state for each call and release the store afterwards.
Imports System.Data
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Partial Class CreditCardTypesDataAdapter

#Region " Member Variables "
    Private resourceManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    
    Private connDefault As Deklarit.Data.ReadWriteConnection
    
    Private _Gxremove As Boolean
    Private dsDefault As Deklarit.Data.DataStore

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Public operations call this when they finish, from Finally blocks or before throwing, so the
    ''' store built by InitializeMembers is disposed even when the work fails.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    ' Main initialization procedure
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance()
        ' Looks up table display names, such as the one used in the not-found message.
        resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly)
        RcdFound29 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__CreditCardOriginal = New Object
        m__CreditCard_CardPrefixOriginal = New Object
        m__MerchantIDOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' An explicitly set transaction takes precedence; otherwise the one stored in the thread's
        ' named data slot is used, which may be Nothing.
        If Transaction Is Nothing Then
            Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

#End Region

End Class
End Namespace
