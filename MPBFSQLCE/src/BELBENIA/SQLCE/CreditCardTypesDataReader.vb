Imports vellaLix.BELBENIA
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit

Namespace MPBF.SQLCE


''' <summary>
'''     SQLCE data reader class definition for object CreditCardTypes.
''' 	Each public function opens a list of CreditCardTypes records.
'''     The functions starting with OpenBy filter the list using an argument for each keyed attribute of the object class.
''' </summary>
Public Class CreditCardTypesDataReader
    Implements IDisposable

    ''' <summary>
	''' Public constructor.
	''' </summary>
    Public Sub New()
    End Sub


    Private scmdbuf As String

    '====================================================================================
    ' Following is to support the Removal of code in the Dispose Methods
    ' Instead of using With statements, the try finally block is used.

    'Private variables to insure resources are only disposed once
    Private m_Disposed As Boolean

    'DataStore is instantiated when a reader is opened and used throughout this class
    Private dsDefault As DataStore
    'ReadWriteConnection is only instantiated when used
    Private connDefault As ReadWriteConnection
    'ReadWriteCommand is only instantiated when used
    Private cmCreditCardTypesSelect5 As ReadWriteCommand


    'SQLCE IDataReader is only instantiated in Open Methods
    Private CreditCardTypesSelect5 As IDataReader

    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        'Reset the instance state before opening a reader
        Me.Initialize()


        ' Each Open builds its own data store, which Dispose later releases through Cleanup.
        Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


        m_Disposed = False
    End Sub
    '====================================================================================

    '<method>
    ' Summary : Opens the full list of data creating a SQLCE data reader for object CreditCardTypes.
    ' 
    '  Columns : CreditCardTypeID, CreditCard, CreditCard_CardPrefix, MerchantID
    '</method>
    Public Function Open() As IDataReader

        Me.init_reader()

        connDefault = Me.dsDefault.GetReadWriteConnection()
        cmCreditCardTypesSelect5 = connDefault.GetNewCommand( _
            "SELECT TM1.[CreditCardTypeID], TM1.[CreditCard], TM1.[CreditCard_CardPrefix], TM1.[MerchantID] " & _
            "FROM [CreditCardTypes] TM1 " & _
            "ORDER BY TM1.[CreditCardTypeID] ", False)
        ' CloseConnection makes closing the returned reader also close its connection, so the
        ' caller must close the reader or call Close or Dispose here.
        CreditCardTypesSelect5 = cmCreditCardTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return CreditCardTypesSelect5
    End Function

    '<method>
    ' Summary : Opens a filtered list of data creating a SQLCE data reader for object CreditCardTypes.
    '           All Keyed attributes are used as arguments.
    ' 
    '  Ofbk  : CreditCardTypeID
    '</method>
    Public Function OpenByCreditCardTypeID(ByVal creditCardTypeID As Integer) As IDataReader
        Me.init_reader()

        connDefault = Me.dsDefault.GetReadWriteConnection()
        cmCreditCardTypesSelect5 = connDefault.GetNewCommand( _
            "SELECT TM1.[CreditCardTypeID], TM1.[CreditCard], TM1.[CreditCard_CardPrefix], TM1.[MerchantID] " & _
            "FROM [CreditCardTypes] TM1 " & _
            "WHERE TM1.[CreditCardTypeID] = ? " & _
            "ORDER BY TM1.[CreditCardTypeID] ", False)

        ' This guard keeps one parameter in the collection, so index 0 below always refers to the
        ' single ? placeholder.
        If cmCreditCardTypesSelect5.IDbCommand.Parameters.Count = 0 Then
            cmCreditCardTypesSelect5.IDbCommand.Parameters.Add( _
                New SqlCeParameter("CreditCardTypeID", SqlDbType.Int) _
            )
        End If
        ' The identifier is bound by position, so it must stay at index 0 to match the only ? in
        ' the WHERE clause.
        cmCreditCardTypesSelect5.SetParameter(0, creditCardTypeID)

        CreditCardTypesSelect5 = cmCreditCardTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return CreditCardTypesSelect5
    End Function

    '<method>
    ' Summary : The data reader is closed. All resources are released, namely the connection and the data store.
    '</method>

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This flag makes a second Dispose or Close do nothing, but each Open resets it, so a
        ' reopened instance can be disposed again.
        If Not m_Disposed Then
            'Set to True to insure dispose is only called once
            m_Disposed = True
            ' The nested Try/Finally blocks make sure the connection is closed and the data store
            ' disposed even if closing the reader throws.
            Try
                'Dispose all managed resources here using specific type.
                If CreditCardTypesSelect5 IsNot Nothing Then CreditCardTypesSelect5.Close()
            Finally
                Try
                    'connDefault may not exactly represent what is being used to service the reader.
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    'Allow object to clean up unmanaged resources
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    '<method>
    ' Summary : Same as the Dispose method
    '           Only implemented to be somewhat make copy/paste useful
    '</method>
    Public Sub Close()
        ' Close shares Dispose's once-only guard, so calling both is harmless.
        Me.Dispose()
    End Sub

    Protected Sub Cleanup()
        ' This runs last in Dispose, even when closing the reader or the connection failed.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    '<method>
    ' Summary : This function is called when a reader is opened to "reset" a class instance to a "newly instantiated state"
    '</method>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
End Class
End Namespace
