' Serves the main window. It loads locations, hands out maintenance item collections, shows and
' acknowledges today's popup notes for a user, and checks whether a client exists and whether a
' user holds a permission. It can also export settings to a file. Notification updates reuse one
' lazily created UnitOfWork, and the other queries each open a fresh one. Errors while saving
' notes or settings are shown in message boxes rather than thrown.
Imports vellaLix.MPBF
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Windows.Forms

Public Class MainPresenter
    Private _view As IMain
    Private _locationList As New MPBF.LocationsDataSet
    Private _locationAdapter As ILocationsDataAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter
    Private _uowNotes As UnitOfWork
    Private _notesList As XPCollection(Of vellaLix.Data.Notes)

    Public Sub New(ByVal View As IMain)
        _view = View
        Init()
    End Sub

    Private Sub Init()
        FillLocations()
    End Sub

    Public Sub FillLocations()

        ' Clearing first makes a refill replace the previous rows instead of adding to them.
        _locationList.Locations.Clear()

        _locationAdapter.Fill(_locationList)
        _view.LocationList = _locationList

    End Sub

    Public Function FillMaintenanceItems() As XPCollection(Of vellaLix.Data.MaintenanceItems)

        ' Create a Unit of Work
        Dim uow As New UnitOfWork
        ' A new unit on each call keeps each returned collection's edits apart from other
        ' sessions; nothing here commits them.
        Return New XPCollection(Of vellaLix.Data.MaintenanceItems)(uow)

    End Function

    Public Sub UpdateNotification(NotificationID As Guid, Discard As Boolean)

        ' The unit is kept across calls so successive updates share it, and it is rebuilt after a
        ' failed commit.
        If IsNothing(_uowNotes) Then _uowNotes = New UnitOfWork
        ' A note with this GUID is expected to exist. Discard deletes it; otherwise it is stamped
        ' as acknowledged at the current time.
        Dim note As vellaLix.Data.Notes = _uowNotes.FindObject(Of vellaLix.Data.Notes)(CriteriaOperator.Parse("NoteGUID = ?", NotificationID))
        If Discard = True Then
            note.Delete()
        Else
            note.UserAcknowledged = True
            note.UserAcknowledgedTime = DateTime.Now
        End If
        Try
            _uowNotes.CommitChanges()
        Catch ex As Exception
            ' Dropping the failed unit means the next call starts with a clean one instead of
            ' retrying the same pending changes.
            _uowNotes.Dispose()
            _uowNotes = Nothing
            MsgBox(String.Format("Error saving notification{0}{1}", vbNewLine, ex.Message))
        End Try


    End Sub

    Public Sub AcknowledgeAllNotifications(Discard As Boolean)
        Dim uow As New UnitOfWork

        ' This equals Today. The query spans midnight to the next midnight, so a NoteDate of 23:59
        ' today matches and 00:00 tomorrow does not.
        Dim NotifierDate As Date = New Date(Today.Year, Today.Month, Today.Day)

        Dim notesList As New XPCollection(Of vellaLix.Data.Notes)(uow, _
                                                                    CriteriaOperator.Parse("SendToUserID = ? AND NoteDate >= ? AND NoteDate < ? AND UserAcknowledged = 0 AND SendAsPopup = 1", _view.UserID, NotifierDate, DateAdd(DateInterval.Day, 1, NotifierDate)), New SortProperty() {})

        Try
            For Each note As Data.Notes In notesList
                If Discard = True Then
                    note.Delete()
                Else
                    note.UserAcknowledged = True
                    note.UserAcknowledgedTime = DateTime.Now
                End If
            Next

            uow.CommitChanges()
        Catch ex As Exception
            MsgBox(String.Format("Error saving notifications{0}{1}", vbNewLine, ex.Message))
        End Try


    End Sub
    Public Sub GetNotification(UserID As Integer)
        Dim uow As New UnitOfWork

        Dim NotifierDate As Date = Today

        _notesList = New XPCollection(Of vellaLix.Data.Notes)(uow, _
                                                                    CriteriaOperator.Parse("SendToUserID = ? AND NoteDate >= ? AND NoteDate < ? AND UserAcknowledged = 0 AND SendAsPopup = 1", UserID, NotifierDate, DateAdd(DateInterval.Day, 1, NotifierDate)), New SortProperty() {})

        ' Only the first unacknowledged popup note is shown per call, even when several match.
        If _notesList.Count > 0 Then
            Dim note As vellaLix.Data.Notes = _notesList(0)
            _view.ShowNotifier(note)
        End If

    End Sub

    Public Function ClientExists(ClientGUID As String) As Boolean

        ' New Guid throws if ClientGUID is not a valid GUID string; any readable row means the
        ' client exists.
        Using rdr As IDataReader = MPBF.DataReaderFactory.GetClientDataReader.OpenByClientGUID(New Guid(ClientGUID))
        If rdr.Read() Then

            Return True

        Else

            Return False

        End If
        End Using

    End Function

    Public Function PermittedToRun(UserID As Integer, permissionID As Integer, Silent As Boolean) As Boolean
        Dim colPermission As New XPCollection(Of Data.UserPermissions)(New UnitOfWork, CriteriaOperator.Parse(String.Format("Users = {0} AND Permissions = {1}", UserID, permissionID)), New SortProperty() {})
        ' This is set before Count loads the collection, so at most one permission row is fetched.
        colPermission.TopReturnedObjects = 1
        ' No permission record means the action is allowed. Otherwise the stored Permitted value
        ' decides, and a denial shows a message unless Silent is true.
        If colPermission.Count = 0 Then

            Return True

        Else

            Dim permissionResult As Boolean = colPermission(0).Permitted

            If permissionResult = False Then

                If Silent = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Permission to carry out the selected action is denied{0}Please see your vellaLix Administrator. (Permission: {1})", vbNewLine, permissionID), "Permission Denied", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

            Return permissionResult

        End If

    End Function
    Public Sub ExportSettings(exportlocation As String, LANNEVEL As QuadaLia)

        Dim s As New Serialiser()
        Try
            s.SerializeObject(System.IO.Path.Combine(exportlocation, "QuadaLia.bin"), LANNEVEL)
        Catch ex As Exception
            MsgBox(String.Format("Error saving settings{0}{1}", vbNewLine, ex.Message))
        End Try

    End Sub
End Class
