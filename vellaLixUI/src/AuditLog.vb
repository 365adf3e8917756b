' A form that lets the user choose a date range and filters, then has an AuditLogPresenter fetch
' audit entries. The constructor stores the current client's GUID and sets the title before Load
' runs. Load then creates the presenter and sets a default seven-day window. Load-button clicks
' validate the dates, then call the presenter under a wait cursor. The data to show is handed to
' the form through the IAuditLog write-only properties, and filters are read back through its
' readable ones.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraEditors
Public Class AuditLog
    Implements IAuditLog

    Private presenter As AuditLogPresenter
    Private _clientGUID As Guid

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click

        ' Invalid dates show a message and stop here, so the presenter is never called with a bad
        ' range.
        If Not ValidateInputs() Then Exit Sub

        Dim hold As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            presenter.GetAuditLogList()
        Finally
            Cursor.Current = hold
        End Try
    End Sub

    Public Property FromDate() As String Implements IAuditLog.FromDate
        Get
            Return Format$(dteFrom.DateTime, "yyyy-MM-dd")
        End Get
        Set(ByVal Value As String)
            dteFrom.DateTime = CDate(Value)
        End Set
    End Property

    Public Property ToDate() As String Implements IAuditLog.ToDate
        Get
            ' Returns the day after the chosen date, so a range ending here takes in the whole of
            ' the chosen 'To' day. For example, picking day D returns D+1.
            Return Format$(DateAdd(DateInterval.Day, 1, dteTo.DateTime), "yyyy-MM-dd")
        End Get
        Set(ByVal Value As String)
            dteTo.DateTime = CDate(Value)
        End Set
    End Property

    Private Function ValidateInputs() As Boolean

        If String.IsNullOrEmpty(Me.ToDate) Then
            XtraMessageBox.Show("'To' date is not defined", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If String.IsNullOrEmpty(Me.FromDate) Then
            XtraMessageBox.Show("'From' date is not defined", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' Because ToDate is already shifted by one day, equal From and To dates pass: From D gives
        ' To D+1, which is greater than D. A To date one day before From yields the same value as
        ' From and fails.
        If CDate(Me.ToDate) <= CDate(Me.FromDate) Then
            XtraMessageBox.Show("'From' date must be prior to the 'To' date", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True
    End Function

    Private Sub AuditLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Resources.mp16
        presenter = New AuditLogPresenter(Me)
        ' Defaults to the seven days ending today.
        dteFrom.DateTime = DateAdd(DateInterval.Day, -7, System.DateTime.Today)
        dteTo.DateTime = System.DateTime.Today

        ' Only administrators can change the all-records checkbox.
        chkAllRecords.Enabled = My.MyApplication.IsAdmin
    End Sub

    Public WriteOnly Property AuditLogList() As System.Data.DataTable Implements IAuditLog.AuditLogList
        Set(ByVal value As System.Data.DataTable)
            ' Binding is suspended so the grid does not react to the source while its DataSource
            ' is being swapped.
            AuditLogBindingSource.SuspendBinding()
            AuditLogBindingSource.DataSource = value
            AuditLogBindingSource.ResumeBinding()
            ' Under Mono the grid maps its columns to fields only when bound, so it is bound again to the source's new fields.
            grdAuditLog.DataSource = Nothing
            grdAuditLog.DataSource = AuditLogBindingSource
        End Set
    End Property

    Public WriteOnly Property UserList() As MPBF.dpUserListDataSet Implements IAuditLog.UserList
        Set(ByVal value As MPBF.dpUserListDataSet)
            With ddUserList
                ' The dropdown shows each user's full name and yields the user ID as its selected
                ' value.
                .DataSource = value.Users
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property ClientList() As DevExpress.Xpo.XPView Implements IAuditLog.ClientList
        Set(ByVal value As DevExpress.Xpo.XPView)
            With ddClient
                .DataSource = value
                .DisplayMember = "ClientFirstLastName"
                .ValueMember = "ClientGUID"
            End With
        End Set
    End Property

    Public Property ClientGUID() As Guid Implements IAuditLog.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(value As Guid)
            _clientGUID = value
        End Set
    End Property

    Sub New(ByVal ClientGUIDCurrent As Guid, ByVal ClientName As String)
        '' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call.
        _clientGUID = ClientGUIDCurrent
        Me.Text = "Audit Log - " & ClientName
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Public ReadOnly Property AllRecords As Boolean Implements IAuditLog.AllRecords
        Get
            ' Reflects the checkbox directly, so for non-administrators it stays at whatever state
            ' the form starts with.
            Return chkAllRecords.Checked
        End Get
    End Property
End Class
