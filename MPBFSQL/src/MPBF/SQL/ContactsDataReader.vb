' Reads rows of the Contacts table through a Deklarit data store, either every row or only those
' matching one contact, client, contact type or letter key, always ordered by ContactGUID. Each
' Open method first runs init_reader, which tears down whatever an earlier Open left behind and
' builds a fresh DataStore. It then takes a connection, prepares the SELECT with at most one
' parameter and returns the live IDataReader. The instance keeps the reader, connection and store
' in fields until Dispose or Close releases them, so one instance holds at most one open reader.
Option Explicit On

Imports Deklarit.Data
Imports vellaLix.MPBF.SQL.DeklaritTransaction

Namespace MPBF.SQL
    Public Class ContactsDataReader : Implements IDisposable

        Private scmdbuf As String
        ''' <summary>
        ''' Guards Dispose so its teardown runs once per opened reader; it is set back to False each
        ''' time a reader is opened, so a reused instance can be disposed again.
        ''' </summary>
        Private m_Disposed As Boolean


        ''' <summary>
        ''' These four fields hold only the resources of the most recent Open call, and each later
        ''' Open overwrites them after disposing the old ones.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmContactsSelect8 As Deklarit.Data.ReadWriteCommand
        Private ContactsSelect8 As IDataReader

#Region " CONTRUCTOR "

        Public Sub New()
            '///////////////////////////////////////////////////////////////////////////////
            ' DESCRIPTION: Initializes the Data Access Class
            '///////////////////////////////////////////////////////////////////////////////
        End Sub

        ''' <summary>
        ''' On the first call the fields are Nothing, so Dispose skips every Close and Cleanup skips
        ''' the store, but m_Disposed ends up True. Initialize then resets it to False. On a later
        ''' call Dispose closes the previous reader, connection and store before the new DataStore
        ''' replaces them. The store uses the SQL Server handler, the configured connection string
        ''' and TransactionSlotName.
        ''' </summary>
        Private Sub init_reader()
            Call Dispose()
            Call Initialize()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, TransactionSlotName)
            m_Disposed = False

        End Sub

        ''' <summary>
        ''' Returns every contact row with no filter. The caller must finish reading before calling
        ''' another Open on this instance, because that call closes the reader returned here.
        ''' </summary>
        Public Function Open() As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            ' WITH (NOLOCK) lets the read skip waiting on row locks held by other transactions, at
            ' the price of possibly seeing uncommitted changes.
            cmContactsSelect8 = connDefault.GetCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WITH (NOLOCK) ORDER BY TM1.[ContactGUID] ", False)

            ' With CommandBehavior.CloseConnection, closing the returned reader also closes its
            ' connection, even if the caller never calls Dispose.
            ContactsSelect8 = cmContactsSelect8.ExecuteReader(CommandBehavior.CloseConnection)
            Return ContactsSelect8
        End Function

        ''' <summary>
        ''' Returns the row whose ContactGUID equals the argument, or an empty reader if none
        ''' matches.
        ''' </summary>
        Public Function OpenByContactGUID(ByVal contactGUID As Guid) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmContactsSelect8 = connDefault.GetCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WITH (NOLOCK) WHERE TM1.[ContactGUID] = @ContactGUID ORDER BY TM1.[ContactGUID] ", False)

            ' The parameter is added only when the command has none, so index 0 used by
            ' SetParameterGuid always refers to the single @ContactGUID parameter.
            If cmContactsSelect8.IDbCommand.Parameters.Count = 0 Then
                cmContactsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactGUID", DbType.Guid))
            End If
            cmContactsSelect8.SetParameterGuid(0, contactGUID)

            ContactsSelect8 = cmContactsSelect8.ExecuteReader(CommandBehavior.CloseConnection)
            Return ContactsSelect8
        End Function

        Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmContactsSelect8 = connDefault.GetCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ContactGUID] ", False)

            If cmContactsSelect8.IDbCommand.Parameters.Count = 0 Then
                cmContactsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmContactsSelect8.SetParameterGuid(0, clientGUID)

            ContactsSelect8 = cmContactsSelect8.ExecuteReader(CommandBehavior.CloseConnection)
            Return ContactsSelect8
        End Function

        ''' <summary>
        ''' Filters on the integer ContactTypeID; the parameter is typed DbType.Int32 and set
        ''' through SetParameter instead of SetParameterGuid.
        ''' </summary>
        Public Function OpenByContactTypeID(ByVal contactTypeID As Integer) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmContactsSelect8 = connDefault.GetCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WITH (NOLOCK) WHERE TM1.[ContactTypeID] = @ContactTypeID ORDER BY TM1.[ContactGUID] ", False)

            If cmContactsSelect8.IDbCommand.Parameters.Count = 0 Then
                cmContactsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
            End If
            cmContactsSelect8.SetParameter(0, contactTypeID)

            ContactsSelect8 = cmContactsSelect8.ExecuteReader(CommandBehavior.CloseConnection)
            Return ContactsSelect8
        End Function

        ''' <summary>
        ''' Filters on the integer LetterID, built the same way as OpenByContactTypeID.
        ''' </summary>
        Public Function OpenByLetterID(ByVal letterID As Integer) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmContactsSelect8 = connDefault.GetCommand("SELECT TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID] FROM [Contacts] TM1 WITH (NOLOCK) WHERE TM1.[LetterID] = @LetterID ORDER BY TM1.[ContactGUID] ", False)

            If cmContactsSelect8.IDbCommand.Parameters.Count = 0 Then
                cmContactsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", DbType.Int32))
            End If
            cmContactsSelect8.SetParameter(0, letterID)

            ContactsSelect8 = cmContactsSelect8.ExecuteReader(CommandBehavior.CloseConnection)
            Return ContactsSelect8
        End Function

#End Region

#Region " DISPOSER "

        ''' <summary>
        ''' The flag is set before teardown, so a second call does nothing. The nested Finally
        ''' blocks close the reader, then the connection, then dispose the store, and each later
        ''' step still runs if an earlier Close throws.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            '////////////////////////////////////////////////////////////////////////////////
            ' This Sub is called when the object is unloaded
            ' EVENTS: Terminate
            '////////////////////////////////////////////////////////////////////////////////
            If Not m_Disposed Then
                m_Disposed = True

                Try
                    If ContactsSelect8 IsNot Nothing Then ContactsSelect8.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try

            End If
        End Sub

        ''' <summary>
        ''' Calling Close after Dispose, or twice, has no further effect because of the m_Disposed
        ''' check.
        ''' </summary>
        Public Sub Close()
            '////////////////////////////////////////////////////////////////////////////////
            ' This method is a Synonym for IDisposable.Dispose()
            ' Closes this object and releases the database connection back to the connection pool.
            ' All connected objects should be removed from memory.
            '////////////////////////////////////////////////////////////////////////////////
            Call Dispose()
        End Sub

        Protected Sub Cleanup()
            '////////////////////////////////////////////////////////////////////////////////
            ' This Sub is called when the object is disposed
            '////////////////////////////////////////////////////////////////////////////////
            If dsDefault IsNot Nothing Then dsDefault.Dispose()

        End Sub

#End Region

#Region "PRIVATE PROCEDURES"

        ''' <summary>
        ''' Called only from init_reader, right after Dispose. Clearing m_Disposed here makes the
        ''' freshly opened reader disposable again.
        ''' </summary>
        Private Sub Initialize()
            '////////////////////////////////////////////////////////////////////////////////
            'This Sub is called when the object is created
            'EVENTS: Initalize ()
            '////////////////////////////////////////////////////////////////////////////////

            m_Disposed = False
            'GLOBAL VARIABLES
            scmdbuf = "" 'Always clear this buffer at start of component call

        End Sub
#End Region


    End Class
End Namespace
