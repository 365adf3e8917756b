' Records a phone call or other message for a client: a toggle button times the call, a one-second
' timer shows the running duration, and a lookup selects the client. The form creates its
' presenter on Load, passing itself as the view, and exposes the client list and the call object
' through the view interface. Saving stops any running timing, copies the notes into the call,
' asks the presenter to save, closes the form, and refreshes contacts on an open ClientForm.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms
Imports System.Drawing

Public Class ClientPhoneCall
    Inherits XtraForm
    Implements MPPresenter.IClientPhoneCall
    Private presenter As MPPresenter.ClientPhoneCallPresenter
    Private _phoneCall As MPPresenter.PhoneCall
    Private StartTime As Date
    Private EndTime As Date

    ''' <summary>
    ''' The passed call's ClientGUID preselects the lookup, and its ClientName sets the title.
    ''' </summary>
    Public Sub New(ByRef PhoneCall As MPPresenter.PhoneCall)
        ' This call is required by the designer.
        InitializeComponent()
        _phoneCall = PhoneCall
        _timer.Interval = 1000
        ddClientList.EditValue = _phoneCall.ClientGUID
        Me.Text = "Phone Call/Other Message - " & _phoneCall.ClientName
        Me.Icon = My.Resources.mp16
    End Sub
    ''' <summary>
    ''' Starts with an empty call and a DBNull edit value, so the lookup shows the prompt text until
    ''' a client is picked.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        _phoneCall = New MPPresenter.PhoneCall()
        _timer.Interval = 1000
        Me.Text = "Phone Call/Other Message - No Client Selected"
        ddClientList.Properties.NullText = "<Select a Client>"
        ddClientList.EditValue = System.DBNull.Value
    End Sub

    Private WithEvents _timer As New Timer
    ''' <summary>
    ''' The checked state drives timing. Checking sets StartTime and starts the timer. Unchecking
    ''' stores the whole seconds since StartTime in TimeElapsed. Starting again resets StartTime, so
    ''' only the newest segment is counted.
    ''' </summary>
    Private Sub btnStartStop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnStartStop.CheckedChanged
        If Not btnStartStop.Checked Then
            _timer.Stop()
            EndTime = Now
            _phoneCall.TimeElapsed = DateDiff(DateInterval.Second, StartTime, EndTime)
            btnStartStop.Text = "Start Call"
            btnStartStop.Image = My.Resources.play_16

        Else
            btnStartStop.Text = "Finish Call"
            btnStartStop.Image = My.Resources.stop_16
            _timer.Start()
            StartTime = Now
        End If

    End Sub
    Private Sub GetElapsedTime()
        Dim SecondsElapsed As String
        ' For example, 125 seconds gives t.Minutes 2 and t.Seconds 5, shown as "02m:05s".
        ' TimeSpan.Minutes stays within 0–59, so whole hours are not shown.
        _phoneCall.TimeElapsed = DateDiff(DateInterval.Second, StartTime, Now)
        Dim t As TimeSpan = TimeSpan.FromSeconds(_phoneCall.TimeElapsed)
        If t.Minutes < 10 Then
            If t.Seconds < 10 Then
                SecondsElapsed = String.Format("0{0:G}m:0{1:G}s", t.Minutes, t.Seconds)
            Else
                SecondsElapsed = String.Format("0{0:G}m:{1:G}s", t.Minutes, t.Seconds)
            End If
        Else
            If t.Seconds < 10 Then
                SecondsElapsed = String.Format("{0:G}m:0{1:G}s", t.Minutes, t.Seconds)
            Else
                SecondsElapsed = String.Format("{0:G}m:{1:G}s", t.Minutes, t.Seconds)

            End If
        End If
        lblElapsed.Text = SecondsElapsed
        lblElapsed.Refresh()
    End Sub

    Private Sub _timer_Tick(sender As System.Object, e As System.EventArgs) Handles _timer.Tick
        Call GetElapsedTime()
        Application.DoEvents()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Dim result As DialogResult
        ' Only Yes closes and disposes the form, and the call is not saved.
        result = XtraMessageBox.Show("Close without saving?", "Cancel message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btnCloseSave_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseSave.Click
        ' A call still being timed is stopped here, so the saved duration runs up to the save
        ' click. Otherwise TimeElapsed keeps the value set when the button was unchecked.
        If _timer.Enabled Then
            _timer.Stop()
            EndTime = Now
            _phoneCall.TimeElapsed = DateDiff(DateInterval.Second, StartTime, EndTime)
        End If
        _phoneCall.CallNotes = MemoEdit1.Text
        ' The presenter is created in the Load handler, so this relies on the form having loaded.
        presenter.SaveCall()
        Me.Close()
        ' Looks up the open form by the name "ClientForm" and, if it is present, casts it to have
        ' its contact control refresh.
        If Not IsNothing(My.Application.OpenForms.Item("ClientForm")) Then
            DirectCast(My.Application.OpenForms.Item("ClientForm"), ClientForm).cControl.RefreshContacts()
        End If

    End Sub

    ''' <summary>
    ''' Binds the lookup to the Client table, with ClientGUID as the value member, so EditValue
    ''' holds a GUID. The display column and sort follow the ClientNameLastFirst setting, and the
    ''' other name column is hidden.
    ''' </summary>
    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements MPPresenter.IClientPhoneCall.ClientList

        Set(ByVal value As MPBF.dpClientListDataSet)
            Dim ddclients As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            ddclients = ddClientList.Properties
            Dim dv As DataView = value.Client.DefaultView
            If My.MyApplication.LANNEVEL.ClientNameLastFirst Then
                ddclients.DisplayMember = value.Client.ClientLastFirstNameColumn.ColumnName
                ddclients.Columns(value.Client.ClientFirstLastNameColumn.ColumnName).Visible = False
                ddclients.Columns(value.Client.ClientLastFirstNameColumn.ColumnName).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                dv.Sort = value.Client.ClientLastFirstNameColumn.ColumnName
            Else
                ddclients.DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName
                ddclients.Columns(value.Client.ClientLastFirstNameColumn.ColumnName).Visible = False
                ddclients.Columns(value.Client.ClientFirstLastNameColumn.ColumnName).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                dv.Sort = value.Client.ClientFirstLastNameColumn.ColumnName
            End If
            ddclients.ValueMember = value.Client.ClientGUIDColumn.ColumnName
            ddclients.DataSource = value.Client
            ddclients = Nothing
        End Set
    End Property

    Private Sub ddClientList_EditValueChanged(sender As Object, e As System.EventArgs) Handles ddClientList.EditValueChanged
        ' A DBNull value leaves the call's client and the title unchanged.
        If Not IsDBNull(ddClientList.EditValue) Then
            _phoneCall.ClientGUID = ddClientList.EditValue
            _phoneCall.ClientName = ddClientList.Text
            Me.Text = "Phone Call/Other Message - " & _phoneCall.ClientName
        End If
    End Sub

    Public Property PhoneCall As MPPresenter.PhoneCall Implements MPPresenter.IClientPhoneCall.PhoneCall
        Get
            Return _phoneCall
        End Get
        Set(value As MPPresenter.PhoneCall)
            _phoneCall = value
        End Set
    End Property

    Private Sub ClientPhoneCall_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        presenter = New MPPresenter.ClientPhoneCallPresenter(Me)
    End Sub

    Private Sub ClientPhoneCall_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops and disposes the timer so that no tick runs after the form has closed.
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class
