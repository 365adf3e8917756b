' Shows a caller-supplied list of clients due for new friendly client IDs and, once the user
' confirms, writes each new ID to the matching XPO client record. AllocatedClientList must be set
' before the form loads, because Load binds the grid to it and counts its rows. The session comes
' through the constructor or the Session property. Approve walks the bound list and commits once
' per record. It then stores the ID counter as OrignalLastNumber plus the number of committed
' records, and triggers a main sync group on MainForm.
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Public Class AllocateClientForm

    Public Class AllocatedClient
        Public Property ClientGUID As String
        Public Property IsProcessed As Boolean
        Public Property NewClientID As String
        Public Property Name As String
    End Class

    ''' <summary>
    ''' Starting value of the ID counter. For example, 500 with 3 records committed stores 503 as
    ''' LastGeneratedClientID.
    ''' </summary>
    Private _orignalLastNumber As Int64
    Private _session As UnitOfWork
    Private _allocatedClientList As List(Of AllocatedClient)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal session As UnitOfWork)
        Me.New()
        _session = session
    End Sub

    Public Property AllocatedClientList As List(Of AllocatedClient)
        Get
            Return _allocatedClientList
        End Get
        Set(value As List(Of AllocatedClient))
            _allocatedClientList = value
        End Set
    End Property

    Public Property OrignalLastNumber As Int64
        Get
            Return _orignalLastNumber
        End Get
        Set(value As Int64)
            _orignalLastNumber = value
        End Set
    End Property

    Public Property Session As UnitOfWork
        Get
            Return _session
        End Get
        Set(value As UnitOfWork)
            _session = value
        End Set
    End Property

    Private Sub AllocateClientForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = My.Resources.mp16
        RefreshList()
    End Sub

    Private Sub RefreshList()
        MainForm.ShowNewWaitDialog("Refreshing list... please wait.")
        gcMain.BeginUpdate()
        ' Binds the very list object the caller passed, so IsProcessed flags set during Approve
        ' are visible on the caller's list afterwards.
        gcMain.DataSource = AllocatedClientList
        gcMain.Refresh()
        gcMain.EndUpdate()

        ' Reads the backing field directly, so a list left as Nothing throws here during Load.
        notePanel.Text = String.Format("There are {0} candidate(s) for Client ID allocation.", _allocatedClientList.Count)
        MainForm.HideNewWaitDialog()
    End Sub

    Private Sub sbApprove_Click(sender As Object, e As EventArgs) Handles sbApprove.Click
        If XtraMessageBox.Show("WARNING: This operation is irreversible. Once you click Approve, the changes will be permanent." & vbCrLf & vbCrLf _
                               & vbCrLf & vbCrLf & "Are you sure you wish to proceed?" & vbCrLf,
                               "Warning - Irreversible Operation",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            MainForm.ShowNewWaitDialog("Updating ...")
            Dim recordsProcessed As Integer = 0
            Dim failed As Boolean = False
            Dim errorMessage As String = String.Empty
            Try
                ' The data source is the list bound in RefreshList, cast back to its type.
                For Each client In CType(gcMain.DataSource, List(Of AllocatedClient))
                    Dim clientRecord = _session.FindObject(Of Data.Client)(CriteriaOperator.Parse("ClientGUID = ?",
                                                                                                  client.ClientGUID))
                    ' A GUID with no matching record is skipped and is not counted, so it does not
                    ' advance the stored counter.
                    If clientRecord IsNot Nothing Then
                        clientRecord.FriendlyClientID = client.NewClientID
                        MainForm.ShowNewWaitDialog("Setting - " & client.NewClientID)
                        ' Committing inside the loop means that if a later record fails, the
                        ' earlier IDs are already saved and counted in recordsProcessed.
                        _session.CommitChanges()
                        client.IsProcessed = True
                        recordsProcessed += 1
                    End If
                Next

            Catch ex As Exception
                failed = True
                errorMessage = ex.Message
                ' Exit Sub still runs the Finally block, so the counter is saved and the error is
                ' shown.
                Exit Sub
            Finally
                ' Runs after both success and failure, and adds only the committed records to the
                ' counter.
                MPLicense.Config.setDBOptionValue("LastGeneratedClientID", String.Format("{0}", OrignalLastNumber + recordsProcessed))
                MainForm.HideNewWaitDialog()
                If failed Then
                    XtraMessageBox.Show(String.Format("Update stopped with an error after {0} record(s) : {1}", recordsProcessed, errorMessage),
                                        "Error",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                    ' Setting DialogResult closes a modally shown form and returns Abort to the
                    ' caller.
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    XtraMessageBox.Show(String.Format("Record quantity updated : {0}", recordsProcessed),
                                        "Finished",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
                ' Syncs on every outcome of a confirmed Approve, including partial failure.
                DirectCast(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Main)
            End Try
        End If
    End Sub


End Class
