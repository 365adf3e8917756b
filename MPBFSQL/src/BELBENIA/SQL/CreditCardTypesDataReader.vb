' Opens forward-only readers over the CreditCardTypes rows: either every row, or only the row
' matching one CreditCardTypeID, both ordered by CreditCardTypeID. Each Open call first runs
' init_reader, which disposes whatever the previous call opened and builds a fresh DataStore.
' Because of that, a new Open closes any reader handed out earlier. The caller reads the returned
' reader and then calls Close or Dispose. That tears down the reader, the connection and the
' DataStore, in that order.
Imports System.Data.SqlTypes
Imports Deklarit

Namespace MPBF.SQL

''' <summary>
''' Implements a data forward-only &amp; read-only data reader for the [dbo].[CreditCardTypes] table.
''' </summary>
Public Class CreditCardTypesDataReader
    Implements IDisposable

#Region " Code "

    '=== Disposable members ===
    Private scmdbuf As String
    ''' <summary>
    ''' Makes Dispose do its work only once per Open, so calling Close and then Dispose does not
    ''' close things twice.
    ''' </summary>
    Private m_Disposed As Boolean

    '=== Code members ===
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmCreditCardTypesSelect5 As Deklarit.Data.ReadWriteCommand

    Private CreditCardTypesSelect5 As IDataReader

    '========================================
    ' Public Default Constructor
    '========================================
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Dispose runs before the fields are cleared, so the previous reader and connection are closed
    ''' rather than merely forgotten.
    ''' </summary>
    Private Sub init_reader()
        ' Release whatever a previous Open left behind.
        Dispose()
        CreditCardTypesSelect5 = Nothing
        connDefault = Nothing

        ' Initialise base class.
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub

    '========================================
    ' Opens the data reader
    '========================================
    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        ' WITH (NOLOCK) reads rows without taking shared locks, so the result may include
        ' uncommitted changes.
        cmCreditCardTypesSelect5 = connDefault.GetCommand("SELECT TM1.[CreditCardTypeID], TM1.[CreditCard], TM1.[CreditCard_CardPrefix], TM1.[MerchantID] FROM [CreditCardTypes] TM1 WITH (NOLOCK) ORDER BY TM1.[CreditCardTypeID] ", False)
        ' CloseConnection ties the connection's lifetime to the returned reader, so closing that
        ' reader also closes the connection.
        CreditCardTypesSelect5 = cmCreditCardTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return CreditCardTypesSelect5
    End Function 'Open

    '========================================
    ' Opens the data reader using the primary key.
    '========================================
    Public Function OpenByCreditCardTypeID(ByVal creditCardTypeID As Integer) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmCreditCardTypesSelect5 = connDefault.GetCommand("SELECT TM1.[CreditCardTypeID], TM1.[CreditCard], TM1.[CreditCard_CardPrefix], TM1.[MerchantID] FROM [CreditCardTypes] TM1 WITH (NOLOCK) WHERE TM1.[CreditCardTypeID] = @CreditCardTypeID ORDER BY TM1.[CreditCardTypeID] ", False)
        ' The parameter is added only when the command has none, so it is never added twice.
        ' SetParameter(0, ...) on the next line relies on it being the first parameter.
        If cmCreditCardTypesSelect5.IDbCommand.Parameters.Count = 0 Then cmCreditCardTypesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCardTypeID", DbType.Int32))
        cmCreditCardTypesSelect5.SetParameter(0, creditCardTypeID)
        CreditCardTypesSelect5 = cmCreditCardTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return CreditCardTypesSelect5
    End Function 'OpenByCreditCardTypeID

#End Region

#Region " Dispose code "

    '========================================
    ' Dispose The DataReader
    '========================================
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Try/Finally blocks make sure a failure while closing the reader still
            ' closes the connection and still runs Cleanup.
            Try
                If CreditCardTypesSelect5 IsNot Nothing Then CreditCardTypesSelect5.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Cleanup base class.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub 'Dispose 

    Public Sub Close()
        Dispose()
    End Sub

    '========================================
    '  Cleanup
    '========================================
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub 'Cleanup

#End Region

    '========================================
    ' Initialize Private Members.
    '========================================
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub 'Initialize

End Class 'CreditCardTypesDataReader
End Namespace
