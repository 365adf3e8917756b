' Opens forward-only SQL Server readers over the CalendarVisibility table, returning either every
' row or the rows matching one key, each ordered by UserCalendarViewGUID. Each Open method first
' calls init_reader, which releases whatever an earlier Open left in the fields and builds a fresh
' DataStore. It then takes a connection, builds the command, binds any key and executes it. The
' latest store, connection, command and reader live in instance fields until Dispose or Close
' releases them in the order reader, connection, store.
Option Explicit On
Option Strict On
Imports System.Data
Imports Deklarit.Data


Namespace MPBF.SQL

    ''' <summary>
    ''' Opens a forward-only reader over CalendarVisibility rows. Call one Open method per instance,
    ''' then Dispose or Close. Dispose closes the latest reader and store; a later Open releases
    ''' the earlier ones first.
    ''' </summary>
    Public Class CalendarVisibilityDataReader
        Implements IDisposable

        Private scmdbuf As String

        ''' <summary>
        ''' Guards Dispose so the release steps run once per Open. init_reader sets it back to False
        ''' so the next Dispose releases the new objects.
        ''' </summary>
        Private m_Disposed As Boolean

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection


        Private cmCalendarVisibilitySelect7 As ReadWriteCommand
        Private CalendarVisibilitySelect7 As IDataReader

        Private Sub init_reader()
            ' On the first Open dsDefault is Nothing, so nothing is released. Cleanup disposes the
            ' store but never clears the field, so every later Open calls Dispose here. If the
            ' caller already disposed, m_Disposed is True and this call does nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Call Initialize()
            ' Each Open gets its own store built from Configuration.ConnectionString with the SQL
            ' Server handler and the SqlClient provider.
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader

            'Initialise Variables
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            ' WITH (NOLOCK) reads without taking shared locks, so the rows may include changes
            ' that are not yet committed.
            cmCalendarVisibilitySelect7 = connDefault.GetCommand("SELECT TM1.[UserCalendarViewGUID], TM1.[ShowCalendar], TM1.[CalendarReadOnly], TM1.[CalendarBackColour], TM1.[CalendarOrder], TM1.[UserID], TM1.[PractitionerID] AS PractitionerID FROM [CalendarVisibility] TM1 WITH (NOLOCK) ORDER BY TM1.[UserCalendarViewGUID] ", False)
            ' With CloseConnection, closing the returned reader also closes its connection.
            ' Dispose still closes connDefault itself.
            CalendarVisibilitySelect7 = cmCalendarVisibilitySelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return CalendarVisibilitySelect7
        End Function

        Public Function OpenByUserCalendarViewGUID(ByVal userCalendarViewGUID As System.Guid) As System.Data.IDataReader

            'Initialise Variables
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            cmCalendarVisibilitySelect7 = connDefault.GetCommand("SELECT TM1.[UserCalendarViewGUID], TM1.[ShowCalendar], TM1.[CalendarReadOnly], TM1.[CalendarBackColour], TM1.[CalendarOrder], TM1.[UserID], TM1.[PractitionerID] AS PractitionerID FROM [CalendarVisibility] TM1 WITH (NOLOCK) WHERE TM1.[UserCalendarViewGUID] = @UserCalendarViewGUID ORDER BY TM1.[UserCalendarViewGUID] ", False)
            ' The parameter is added only when the command has none, so it sits at index 0, the
            ' index SetParameter writes to. The filtered Open methods below follow the same
            ' pattern with a different column and type.
            If CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).IDbCommand.Parameters.Count = 0 Then
                CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
            End If
            CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).SetParameter(0, userCalendarViewGUID)
            CalendarVisibilitySelect7 = cmCalendarVisibilitySelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return CalendarVisibilitySelect7
        End Function

        Public Function OpenByPractitionerID(ByVal practitionerID As Integer) As System.Data.IDataReader

            'Initialise Variables
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            cmCalendarVisibilitySelect7 = connDefault.GetCommand("SELECT TM1.[UserCalendarViewGUID], TM1.[ShowCalendar], TM1.[CalendarReadOnly], TM1.[CalendarBackColour], TM1.[CalendarOrder], TM1.[UserID], TM1.[PractitionerID] AS PractitionerID FROM [CalendarVisibility] TM1 WITH (NOLOCK) WHERE TM1.[PractitionerID] = @PractitionerID ORDER BY TM1.[UserCalendarViewGUID] ", False)
            If CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).IDbCommand.Parameters.Count = 0 Then
                ' PractitionerID is bound as Int32, matching the Integer argument.
                CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
            End If
            CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).SetParameter(0, practitionerID)
            CalendarVisibilitySelect7 = cmCalendarVisibilitySelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return CalendarVisibilitySelect7
        End Function

        Public Function OpenByUserID(ByVal userID As Integer) As System.Data.IDataReader

            'Initialise Variables
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            cmCalendarVisibilitySelect7 = connDefault.GetCommand("SELECT TM1.[UserCalendarViewGUID], TM1.[ShowCalendar], TM1.[CalendarReadOnly], TM1.[CalendarBackColour], TM1.[CalendarOrder], TM1.[UserID], TM1.[PractitionerID] AS PractitionerID FROM [CalendarVisibility] TM1 WITH (NOLOCK) WHERE TM1.[UserID] = @UserID ORDER BY TM1.[UserCalendarViewGUID] ", False)
            If CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).IDbCommand.Parameters.Count = 0 Then
                ' UserID is bound as Int32, like PractitionerID above.
                CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If
            CType(cmCalendarVisibilitySelect7, Deklarit.Data.Command).SetParameter(0, userID)
            CalendarVisibilitySelect7 = cmCalendarVisibilitySelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return CalendarVisibilitySelect7
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not m_Disposed Then

                m_Disposed = True
                ' The nested Try/Finally blocks make the connection close and the store cleanup
                ' run even if an earlier close throws. Any exception still propagates after
                ' Cleanup.
                Try

                    If CalendarVisibilitySelect7 IsNot Nothing Then CalendarVisibilitySelect7.Close()
                Finally
                    Try

                        If connDefault IsNot Nothing Then DirectCast(connDefault, Deklarit.Data.Connection).Close()
                    Finally
                        Call Cleanup()
                    End Try
                End Try

            End If
        End Sub

        ''' <summary>
        ''' Close is the same as Dispose, and m_Disposed makes calling both, or either one twice,
        ''' harmless.
        ''' </summary>
        Public Sub Close()
            Dispose()
        End Sub

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class
End Namespace
