Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class vwAvailableCalendarsDataReader
    Implements IDisposable
    Implements IvwAvailableCalendarsDataReader

    Private vwAvailableCalendarsSelect As IDataReader

    Private m_Disposed As Boolean          ' To detect redundant calls

    ' Added for the App V2 by Deklarit - 24th June 2013
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmvwAvailableCalendarsSelect As ReadWriteCommand
    Private sqlString As String

    ''' <summary>
    ''' Each call creates a new DataStore, replacing the one kept from any earlier open.
    ''' </summary>
    Private Sub init_reader()
        Initialize()

        ' Added for the App V2 by Deklarit - 24th June 2013
        dsDefault = New DataStore(New SqlServerHandler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        sqlString = ""
    End Sub

    ''' <summary>
    ''' Lists the calendars visible to UserID for enabled users only, ordered by CalendarOrder.
    ''' </summary>
    Public Function OpenByUserID(ByVal UserID As Integer) As System.Data.IDataReader Implements IvwAvailableCalendarsDataReader.OpenByUserID
        Me.init_reader()

        ' Added for the App V2 by Deklarit - 24th June 2013
        connDefault = dsDefault.GetReadWriteConnection

        ' Loading up a control of Calendars the user has access to
        sqlString = "SELECT  Titles.Title, Users.UserFirstname, Users.UserLastName, CalendarVisibility.ShowCalendar,"
        sqlString = sqlString & " CalendarVisibility.CalendarReadOnly, CalendarVisibility.PractitionerID AS CalendarVisibilityPractitionerID,"
        ' If the first or last name is NULL, the full name is NULL, because concatenating with
        ' NULL yields NULL under SQL Server's default setting.
        sqlString = sqlString & " CalendarVisibility.UserID AS CalendarVisibilityUserID, Users.UserFirstname + ' ' + Users.UserLastName AS CalendarPractitionerFullName,"
        sqlString = sqlString & " CalendarVisibility.CalendarBackColour"
        sqlString = sqlString & " FROM Users LEFT OUTER JOIN CalendarVisibility ON"
        sqlString = sqlString & " Users.UserID = CalendarVisibility.PractitionerID LEFT OUTER JOIN"
        ' The WHERE filter on CalendarVisibility.UserID drops users with no visibility row, so the
        ' first outer join returns only matched rows. The Titles join stays outer, so a user
        ' without a title still appears with a NULL Title.
        sqlString = sqlString & " Titles ON Users.UserTitleGUID = Titles.TitleGUID WHERE CalendarVisibility.UserID = @UserID"
        sqlString = sqlString & " AND Users.UserEnabled = 1 ORDER BY CalendarVisibility.CalendarOrder"

        ' Added for the App V2 by Deklarit - 24th June 2013
        cmvwAvailableCalendarsSelect = connDefault.GetNewCommand(sqlString, False)

        ' @UserID is added only when the command has no parameters, and SetParameter(0, ...)
        ' relies on it being the first.
        If cmvwAvailableCalendarsSelect.IDbCommand.Parameters.Count = 0 Then
            cmvwAvailableCalendarsSelect.IDbCommand.Parameters.Add(New SqlParameter("@UserID", SqlDbType.Int))
        End If

        cmvwAvailableCalendarsSelect.SetParameter(0, UserID)

        ' With CloseConnection, closing the returned reader also closes its connection, so the
        ' caller must close the reader.
        vwAvailableCalendarsSelect = cmvwAvailableCalendarsSelect.ExecuteReader(CommandBehavior.CloseConnection)

        Return vwAvailableCalendarsSelect

    End Function

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Tells the garbage collector not to run a finalizer for this object.
        GC.SuppressFinalize(Me)
    End Sub

End Class
End Namespace
