' A form for viewing, adding, deleting and saving the calendar visibility records of the user
' picked in a dropdown, with the work done by CalendarManagementPresenter. The CalendarList and
' UserList setters rebind the grid and the user lookups whenever a new collection is assigned.
' Changing the picked user asks the presenter to reload calendars for that user. Deletions go
' through the presenter's Uow, and both save buttons call presenter.SaveChanges.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Controls
Imports vellaLix.Data

Public Class CalendarManagement
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ICalendarManagement

    Dim _calendarList As DevExpress.Xpo.XPCollection(Of CalendarVisibility)
    Dim _userList As DevExpress.Xpo.XPCollection(Of Users)

    Dim presenter As CalendarManagementPresenter

    Public Sub New()
        InitializeComponent()

        presenter = New CalendarManagementPresenter(Me)
        ' Setting EditValue raises EditValueChanged, which calls presenter.GetCalendars, so the
        ' presenter must already exist at this point.
        Me.ddUsers.EditValue = My.MyApplication.UserID

        Me.Icon = My.Resources.mp16
    End Sub

    Public ReadOnly Property UserID() As Integer Implements vellaLix.MPPresenter.ICalendarManagement.UserID
        Get
            ' If nothing is selected, CInt(Nothing) yields 0.
            Return CInt(Me.ddUsers.EditValue)
        End Get
    End Property

    Public Property CalendarList() As DevExpress.Xpo.XPCollection(Of Data.CalendarVisibility) Implements vellaLix.MPPresenter.ICalendarManagement.CalendarList
        Get
            Return _calendarList
        End Get
        Set(ByVal Value As DevExpress.Xpo.XPCollection(Of Data.CalendarVisibility))
            _calendarList = Value
            GridControl1.DataSource = _calendarList
            ' The trailing ! binds the column to the referenced object rather than to its key.
            ' This matches ddUsers_Grid, whose value is a Users object.
            colCalendarVisibilityPractitionerID.FieldName = "Practitioner!"
        End Set
    End Property

    Public Property UserList() As DevExpress.Xpo.XPCollection(Of Data.Users) Implements vellaLix.MPPresenter.ICalendarManagement.UserList
        Get
            Return _userList
        End Get
        Set(ByVal Value As DevExpress.Xpo.XPCollection(Of Data.Users))
            _userList = Value
            Me.ddUsers.Properties.DataSource = Me._userList
            Me.ddUsers.Properties.ValueMember = "UserID"
            Me.ddUsers.Properties.DisplayMember = "UserFirstLastName"

            Me.ddUsers_Grid.DataSource = Me._userList
            ' "This" makes the lookup's value the Users object itself, so a picked row can be
            ' stored in an object reference field.
            Me.ddUsers_Grid.ValueMember = "This"
            Me.ddUsers_Grid.DisplayMember = "UserFirstLastName"
        End Set
    End Property

    Private Sub SaveChanges()
        Me.presenter.SaveChanges()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
    End Sub

    Private Sub btnSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClose.Click
        SaveChanges()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form closes without calling SaveChanges, so nothing pending is committed here.
        presenter = Nothing
        Me.Close()
    End Sub


    Private Sub btnAllowAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllowAll.Click
        'i.e. get a list of available users and for user not in this list,
        'give the active user visibility of the user


        Dim userid As Integer
        Dim found As Boolean
        ' For each user with no visibility entry whose Practitioner matches, a new entry is added
        ' for the selected user. For example, with users 1, 2 and 3 and only practitioner 2
        ' listed, AddCV runs for 1 and 3. If the selected user is unlisted, it also gets an entry
        ' for itself.
        For Each _user As Users In Me.UserList
            found = False
            userid = _user.UserID
            For Each _cv As CalendarVisibility In Me.CalendarList
                ' Entries with no Practitioner never count as a match.
                If _cv.Practitioner IsNot Nothing AndAlso _cv.Practitioner.UserID.Equals(userid) Then
                    found = True
                    Exit For
                End If
            Next

            If found = False Then
                presenter.AddCV(Me.UserID, userid)
            End If
        Next
        ' Reloading makes the grid show the entries just added.
        presenter.GetCalendars(Me.UserID)
    End Sub

    Private Sub ddUsers_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddUsers.EditValueChanged
        presenter.GetCalendars(Me.UserID)
    End Sub

    Private Sub GridView1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridView1.InitNewRow
        ' New rows default to the user currently picked in the dropdown.
        Me.GridView1.SetFocusedRowCellValue(Me.colCalendarVisibilityUserID, Me.UserID)
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then     'remove record
            Dim rows() As Integer = Me.GridView1.GetSelectedRows
            Dim _rowid As Integer
            Dim _userviewid As System.Guid

            Dim _calendarvisibility As CalendarVisibility

            For Each _rowid In rows
                'we will have UserCalendarViewGUID
                _userviewid = Me.GridView1.GetRowCellValue(_rowid, Me.colUserCalendarViewID)
                ' Each selected row's GUID is looked up in the presenter's unit of work, and rows
                ' with no match are skipped.
                _calendarvisibility = Me.presenter.Uow.FindObject(Of CalendarVisibility)(DevExpress.Data.Filtering.CriteriaOperator.Parse("UserCalendarViewGUID = ?", _userviewid))
                If _calendarvisibility IsNot Nothing Then
                    Me.presenter.Uow.Delete(_calendarvisibility)
                End If
            Next

            ' Marking the key handled stops the grid from doing its own Delete processing.
            e.Handled = True
        End If
    End Sub
End Class
