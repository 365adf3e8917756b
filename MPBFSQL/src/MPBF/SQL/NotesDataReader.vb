' Reads rows of the Notes table through the Deklarit data layer and returns a forward-only
' IDataReader. The rows can be unfiltered, or filtered by NoteGUID, by SendToUserID with optional
' acknowledgement, popup and date conditions, or by UserID. Every Open method follows the same
' path: init_reader releases whatever the previous call left open and builds a fresh DataStore, a
' connection is taken from it, the SELECT gets its parameters, and the reader is executed so that
' closing it also closes the connection. The object holds one live reader at a time, so each Open
' call invalidates the reader returned before it.
Imports Deklarit.Data

Namespace MPBF.SQL
    ''' <summary>
    ''' Hands out one forward-only reader over the Notes table per Open call. Each Open first
    ''' releases the reader, connection and data store of the previous one.
    ''' </summary>
    Public Class NotesDataReader
        Implements IDisposable


        Private scmdbuf As String
        ''' <summary>
        ''' Guards Dispose so its release steps run once per query; init_reader and Initialize set
        ''' it back to False.
        ''' </summary>
        Private m_Disposed As Boolean
        ''' <summary>
        ''' The data store for the current query; a non-Nothing value tells init_reader that an
        ''' earlier query must be released first.
        ''' </summary>
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection

        Private cmNotesSelect10 As ReadWriteCommand
        ''' <summary>
        ''' The reader last handed to a caller, kept so Dispose can close it even when the caller
        ''' did not.
        ''' </summary>
        Private NotesSelect10 As IDataReader


        Private Sub init_reader()
            ' Dispose does nothing when m_Disposed is already True, so a store the caller already
            ' closed is not released twice.
            If dsDefault IsNot Nothing Then Dispose()
            Call Initialize()
            ' Configuration.ConnectionString is evaluated on every Open call rather than held by
            ' this object.
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' NOLOCK lets the read run without shared locks, so uncommitted changes can appear in
            ' the rows; ORDER BY NoteGUID gives every Open method the same row order.
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) ORDER BY TM1.[NoteGUID] ", False)
            ' CommandBehavior.CloseConnection ties the connection to the reader: when the caller
            ' closes the returned reader, the connection closes with it.
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function
        Public Function OpenByNoteGUID(ByVal noteGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) WHERE TM1.[NoteGUID] = @NoteGUID ORDER BY TM1.[NoteGUID] ", False)
            ' Parameters are added only when the command comes back with none, so a command that
            ' already carries them does not get duplicates.
            If cmNotesSelect10.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))
            End If
            ' Index 0 is the @NoteGUID parameter added above; SetParameter indices follow the
            ' order of Parameters.Add.
            cmNotesSelect10.SetParameterGuid(0, noteGUID)
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function
        Public Function OpenBySendToUserID(ByVal sendToUserID As System.Int32) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) WHERE TM1.[SendToUserID] = @SendToUserID ORDER BY TM1.[NoteGUID] ", False)
            If cmNotesSelect10.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
            End If
            cmNotesSelect10.SetParameter(0, sendToUserID)
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function
        Public Function OpenBySendToUserIDUserAcknowledged(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) WHERE TM1.[UserAcknowledged] = @UserAcknowledged and TM1.[SendToUserID] = @SendToUserID ORDER BY TM1.[NoteGUID] ", False)
            If cmNotesSelect10.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
            End If
            ' Indices follow the Add order, not the argument order. Index 0 is @UserAcknowledged
            ' and index 1 is @SendToUserID, even though sendToUserID is the first argument.
            ' Swapping them would bind the integer to the Boolean parameter.
            cmNotesSelect10.SetParameter(0, userAcknowledged)
            cmNotesSelect10.SetParameter(1, sendToUserID)
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function
        Public Function OpenBySendToUserIDUserAcknowledgedSendAsPopup(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal sendAsPopup As System.Boolean) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) WHERE TM1.[SendAsPopup] = @SendAsPopup and TM1.[UserAcknowledged] = @UserAcknowledged and TM1.[SendToUserID] = @SendToUserID ORDER BY TM1.[NoteGUID] ", False)
            If cmNotesSelect10.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
            End If
            ' The same rule applies with three parameters: 0 is @SendAsPopup, 1 is
            ' @UserAcknowledged and 2 is @SendToUserID, the reverse of the argument list.
            cmNotesSelect10.SetParameter(0, sendAsPopup)
            cmNotesSelect10.SetParameter(1, userAcknowledged)
            cmNotesSelect10.SetParameter(2, sendToUserID)
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function
        Public Function OpenBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal sendAsPopup As System.Boolean, ByVal noteDate As System.DateTime) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) WHERE TM1.[SendAsPopup] = @SendAsPopup and TM1.[UserAcknowledged] = @UserAcknowledged and TM1.[NoteDate] = @NoteDate and TM1.[SendToUserID] = @SendToUserID ORDER BY TM1.[NoteGUID] ", False)
            If cmNotesSelect10.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
                ' NoteDate is declared as DbType.Date and compared by equality, so the row's value
                ' is matched against a date-typed parameter.
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
            End If
            cmNotesSelect10.SetParameter(0, sendAsPopup)
            cmNotesSelect10.SetParameter(1, userAcknowledged)
            ' Index 2 is @NoteDate; it is set through SetParameterDate, while the other three use
            ' SetParameter.
            cmNotesSelect10.SetParameterDate(2, noteDate)
            cmNotesSelect10.SetParameter(3, sendToUserID)
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function
        Public Function OpenByUserID(ByVal userID As System.Int32) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmNotesSelect10 = connDefault.GetCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WITH (NOLOCK) WHERE TM1.[UserID] = @UserID ORDER BY TM1.[NoteGUID] ", False)
            If cmNotesSelect10.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If
            cmNotesSelect10.SetParameter(0, userID)
            NotesSelect10 = cmNotesSelect10.ExecuteReader(CommandBehavior.CloseConnection)
            Return NotesSelect10
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not (m_Disposed) Then
                ' The flag is set before anything is released, so a second Dispose returns at once
                ' even if a step below throws.
                m_Disposed = True
                Try
                    If NotesSelect10 IsNot Nothing Then NotesSelect10.Close()
                Finally
                    ' The nested Finally blocks close the connection and dispose the data store
                    ' even when closing the reader throws. The store is also disposed when closing
                    ' the connection throws.
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Close is the same operation as Dispose; after either one, the next Open call builds a
        ''' new store, connection and reader.
        ''' </summary>
        Public Sub Close()
            Call Dispose()
        End Sub

        ''' <summary>
        ''' Runs last in Dispose, after the reader and connection have been closed.
        ''' </summary>
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Called from init_reader after the previous query has been released and before the new
        ''' data store is created.
        ''' </summary>
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub
    End Class
End Namespace
