Option Explicit On
Option Strict On

Imports System.Data.SqlServerCe

' *********************************************************************************
' ContactsDataReader:	Storage Services Component for table Contacts
'
' Created:			09-23-2012
' *********************************************************************************
Namespace MPBF.SQLCE

''' <summary>
''' Wraps one query on the Contacts table at a time and hands back a forward-only reader; Close or
''' Dispose releases the reader, the connection and the data store together.
''' </summary>
Public Class ContactsDataReader
    Implements IDisposable

#Region "General Declarations"

    '// Public Functions (Standard): 
    '//		Open
    '//
    '// Public Functions  (Specific): 
    '//		OpenByContactGUID
    '//		OpenByClientGUID
    '//		OpenByContactTypeID
    '//		OpenByLetterID
    '//
    '// Public Functions (Transactional): 
    '//	0	 Close
    '//
    '// Private Functions:
    '//		init_reader

    Private scmdbuf As String
    Private m_Disposed As Boolean

    ''' <summary>
    ''' These fields hold the state of the latest Open call only, so each Open call replaces what
    ''' the previous one set.
    ''' </summary>
    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmContactsSelect7 As Deklarit.Data.ReadWriteCommand
    Dim ContactsSelect7 As IDataReader

#End Region

#Region "Methods"

    Public Sub New()
    End Sub

    '/// <summary>
    '/// The table data reader defaults to a read only stream
    '/// based data reader.
    '/// </summary>
    '/// <remarks> Use it for read only access to the underlying
    '/// table.</remarks>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        ' Resets m_Disposed, so an instance that was closed can be opened again.
        Initialize()    ' ReInitialize 
        ' Each Open call builds a new data store; Cleanup disposes it when the reader is closed.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    '/// <summary>
    '/// The Open method is read only and uses CursorType.FireHose and
    '/// LockType.ReadOnly for maximum performance.
    '/// </summary>
    Public Function Open() As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        ' Every Open variant returns the same columns sorted by ContactGUID, so callers can read
        ' them by the same ordinals.
        cmContactsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 ORDER BY TM1.[ContactGUID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection; the caller
        ' must close the reader or call Close.
        ContactsSelect7 = cmContactsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ContactsSelect7

    End Function

    '/// <summary>
    '/// The OpenByContactGUID method is read only and uses CursorType.FireHose and
    '/// LockType.ReadOnly for maximum performance.
    '/// </summary>
    Public Function OpenByContactGUID(ByVal contactGUID As System.Guid) As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmContactsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WHERE TM1.[ContactGUID] = ? ORDER BY TM1.[ContactGUID] ", False)

        ' The parameter is added only when the command has none, so it keeps a single parameter
        ' and index 0 matches the one "?" placeholder.
        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))

        End If

        ' Parameters are positional: index 0 binds to the only "?" in the WHERE clause.
        cmContactsSelect7.SetParameterGuid(0, contactGUID)
        ContactsSelect7 = cmContactsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ContactsSelect7

    End Function

    '/// <summary>
    '/// The OpenByClientGUID method is read only and uses CursorType.FireHose and
    '/// LockType.ReadOnly for maximum performance.
    '/// </summary>
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmContactsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ContactGUID] ", False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))

        End If

        cmContactsSelect7.SetParameterGuid(0, clientGUID)
        ContactsSelect7 = cmContactsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ContactsSelect7

    End Function

    '/// <summary>
    '/// The OpenByContactTypeID method is read only and uses CursorType.FireHose and
    '/// LockType.ReadOnly for maximum performance.
    '/// </summary>
    Public Function OpenByContactTypeID(ByVal contactTypeID As Integer) As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmContactsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WHERE TM1.[ContactTypeID] = ? ORDER BY TM1.[ContactGUID] ", False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))

        End If

        ' The ID is bound as an Int parameter at index 0, matching the single placeholder.
        cmContactsSelect7.SetParameter(0, contactTypeID)
        ContactsSelect7 = cmContactsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ContactsSelect7

    End Function

    '/// <summary>
    '/// The OpenByLetterID method is read only and uses CursorType.FireHose and
    '/// LockType.ReadOnly for maximum performance.
    '/// </summary>
    Public Function OpenByLetterID(ByVal letterID As Integer) As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmContactsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WHERE TM1.[LetterID] = ? ORDER BY TM1.[ContactGUID] ", False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))

        End If

        cmContactsSelect7.SetParameter(0, letterID)
        ContactsSelect7 = cmContactsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ContactsSelect7

    End Function

#Region " IDisposable Support "

    '/// <summary>
    '/// This method defers the resource clean-up to a 
    '/// second protected sub
    '/// </summary>
    '/// <remarks>
    '/// Ensure that the data reader is re-entrant
    '/// with Dispose instead of Close. This is generally more
    '/// reliable in terms of IDisposable. When the object
    '/// goes out of scope, but has not been CON.Closed, you 
    '/// will receive an exception in some cases when that code
    '/// is running on a separate thread.
    '/// </remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeat calls harmless, so calling Close and then Dispose does nothing the
        ' second time.
        If Not m_Disposed Then
            ' The flag is set before any release step, so a step that throws is not tried again on
            ' a later call.
            m_Disposed = True
            ' The nested Finally blocks close the reader, then the connection, then the data
            ' store, and each later step still runs if an earlier one throws.
            Try
                ' Any Table Specific Idisposables
                If ContactsSelect7 IsNot Nothing Then ContactsSelect7.Close()
            Finally
                Try
                    ' Always close and dispose the tables connection last
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

#End Region

    '/// <summary>
    '/// Close the object by deferring
    '/// to Dispose()
    '/// </summary>
    '/// <remarks>
    '/// Not an actual signature override. Called from 
    '/// business object.
    '/// </remarks>
    Public Sub Close()
        ' Close and Dispose share one path, so either one releases everything and both may be
        ' called.
        Dispose()
    End Sub

    '/// <summary>
    '/// This sub releases the data store
    '/// </summary>
    '/// <remarks>This sub is protected to allow control subclassing
    '/// and external access.</remarks>
    Protected Sub Cleanup()
        ' Releases the store that init_reader created; it runs last in Dispose, after the reader
        ' and connection are closed.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    '/// <summary>
    '/// This function is used to initialize the object
    '/// </summary>
    '/// <remarks>
    '/// This function is in the private region of the class and is
    '/// generally regarded as private functionality, which can be
    '/// of use to any of the public functions for initialization
    '/// purposes. This might include control variables and status/
    '/// state code.
    '/// </remarks>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

#End Region

End Class

End Namespace
