' Opens forward-only readers over the PhoneType table through a Deklarit DataStore on SQL Server
' CE, returning either every row or the rows matching one GUID, in both cases ordered by
' PhoneTypeGUID. Each Open call first tears down any earlier store through init_reader, then
' builds a fresh DataStore, connection and command. Dispose (or Close) closes the reader, then the
' connection, then disposes the store, with each step in a Finally so the later steps still run if
' an earlier one throws.
Imports Deklarit
Imports Deklarit.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class PhoneTypeDataReader
	Implements IDisposable
	Dim scmdbuf As String
	Private m_Disposed As Boolean
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmPhoneTypeSelect4 As ReadWriteCommand
	Private PhoneTypeSelect4 As System.Data.IDataReader
    
	Public Sub New()
		MyBase.New
	End Sub
    
    Private Sub init_reader()
        ' Reusing an instance disposes the previous reader, connection and store first, and
        ' Initialize then clears m_Disposed so the next Dispose does its work again.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = false
    End Sub
    
    Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmPhoneTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[PhoneTypeGUID], TM1.[IsMobilePhoneType], TM1.[PhoneType]" & _ 
                " FROM [PhoneType] TM1" & _ 
                " ORDER BY TM1.[PhoneTypeGUID] ", false)
        PhoneTypeSelect4 = cmPhoneTypeSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return PhoneTypeSelect4
    End Function
    
    Public Function OpenByPhoneTypeGUID(ByVal phoneTypeGUID As System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmPhoneTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[PhoneTypeGUID], TM1.[IsMobilePhoneType], TM1.[PhoneType]" & _ 
                " FROM [PhoneType] TM1" & _ 
                " WHERE TM1.[PhoneTypeGUID] = ?" & _ 
                " ORDER BY TM1.[PhoneTypeGUID] ", false)
        ' The single positional parameter is added only when the command has none, so index 0
        ' exists for SetParameterGuid.
        If (cmPhoneTypeSelect4.IDbCommand.Parameters.Count = 0) Then
            cmPhoneTypeSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPhoneTypeSelect4.SetParameterGuid(0, phoneTypeGUID)
        PhoneTypeSelect4 = cmPhoneTypeSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return PhoneTypeSelect4
    End Function
    
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Repeated Dispose or Close calls do nothing until init_reader clears this flag.
        If Not (m_Disposed) Then
            m_Disposed = True
            Try 
                If PhoneTypeSelect4 IsNot Nothing Then PhoneTypeSelect4.Close()
            Finally
                Try 
                    If connDefault IsNot Nothing Then connDefault.Close
                Finally
                    Cleanup
                End Try
            End Try
        End If
    End Sub
    
    Public Sub Close()
        Dispose
    End Sub
    
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose
    End Sub
    
    Private Sub Initialize()
        m_Disposed = false
        scmdbuf = ""
    End Sub
    
End Class
End Namespace
