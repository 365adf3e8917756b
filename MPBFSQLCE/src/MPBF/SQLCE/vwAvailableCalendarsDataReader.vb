' Reads, straight from SQL Server Compact, the calendars a given user may see, for
' IvwAvailableCalendarsDataReader. OpenByUserID first calls init_reader, which resets state
' through Initialize and builds a fresh DataStore from the configured connection string. It then
' opens a connection, builds a command with one @UserID parameter and returns the executed reader.
' The reader is opened with CloseConnection, so closing it is what releases the connection;
' Dispose only marks the instance disposed.
Imports vellaLix.MPBF
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Security
Imports System.Security.Cryptography
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class vwAvailableCalendarsDataReader
    Implements IDisposable, IvwAvailableCalendarsDataReader

    Private vwAvailableCalendarsSelect As IDataReader
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmvwAvailableCalendarsSelect As ReadWriteCommand
    Private disposedValue As Boolean = False
    Private sqlString As String

#Region "Shared Methods"
#End Region

#Region "Instance Methods"

    Private Sub init_reader()
        Initialize()
        dsDefault = New DataStore _
            (New Deklarit.Data.SqlCeHandler, _
             Configuration.ConnectionString, _
             DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        sqlstring = ""

    End Sub

    Public Function OpenByUserID(ByVal UserID As Integer) As System.Data.IDataReader Implements IvwAvailableCalendarsDataReader.OpenByUserID
        ' Each call builds a new DataStore and connection and overwrites the fields, so the fields
        ' refer only to the latest call's objects.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        ' Perform SELECT on table(s)
        sqlstring = _
            "SELECT  Titles.Title, Users.UserFirstname, Users.UserLastName, " & _
                    "CalendarVisibility.ShowCalendar, CalendarVisibility.CalendarReadOnly, " & _
                    "CalendarVisibility.PractitionerID AS CalendarVisibilityPractitionerID, " & _
                    "CalendarVisibility.UserID AS CalendarVisibilityUserID, " & _
                    "Users.UserFirstname + ' ' + Users.UserLastName AS CalendarPractitionerFullName, " & _
                    "CalendarVisibility.CalendarBackColour " & _
            "FROM Users " & _
            "LEFT OUTER JOIN CalendarVisibility ON Users.UserID = CalendarVisibility.PractitionerID " & _
            "LEFT OUTER JOIN Titles ON Users.UserTitleGUID = Titles.TitleGUID " & _
            "WHERE CalendarVisibility.UserID = @UserID " & _
            "AND Users.UserEnabled = 1 " & _
            "ORDER BY CalendarVisibility.CalendarOrder"

        ' The WHERE clause tests CalendarVisibility.UserID, so users without a visibility row for
        ' this user drop out and that join acts as an inner join. Titles stays an outer join, so
        ' Title is null when no title matches. Rows come back ordered by CalendarOrder, and only
        ' for enabled users.
        cmvwAvailableCalendarsSelect = connDefault.GetNewCommand(sqlstring, False)

        ' Add parameters to Command
        If cmvwAvailableCalendarsSelect.IDbCommand.Parameters.Count = 0 Then _
            cmvwAvailableCalendarsSelect.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("@UserID", System.Data.SqlDbType.Int))

        ' Set Parameters in Command
        cmvwAvailableCalendarsSelect.SetParameter(0, UserID)

        ' CommandBehavior.CloseConnection ties the connection to the returned reader, so closing
        ' that reader also closes the connection.
        vwAvailableCalendarsSelect = cmvwAvailableCalendarsSelect.ExecuteReader(CommandBehavior.CloseConnection)
        Return vwAvailableCalendarsSelect

    End Function

#Region "IDisposable"
    ''' <summary>
    ''' Sets disposedValue on the first call and leaves it True, so repeated calls change nothing
    ''' further.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub


    ''' <summary>
    ''' Follows the standard pattern: run the disposing overload with True, then tell the garbage
    ''' collector that finalization is no longer needed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region

End Class
End Namespace
