''' <summary>
''' Lets the user choose which calendars to export and where, and exposes the choices as public
''' fields for the caller to read once the dialog returns OK. Load restores the last destination and
''' export type from a per-user registry key. When NetworkVersion is False, it forces type 0 and
''' hides the calendar group. OK builds the ID list with GetTypeList, saves both choices to the
''' registry and closes with OK.
''' </summary>
Public Class iCalExportForm
    Public IDList As List(Of String)
    Public ExportType As Integer
    Public Destination As Integer
    ' Values of the Destination radio group: 0 Desktop (.ics file), 1 Google Calendar.
    Public Enum ExportTarget
        MAC = 0
        GoogleCalendar = 1
    End Enum
    Private presenter As MPPresenter.ContactDetailExport
    ''' <summary>
    ''' Both settings are stored under this per-user key; Load reads it and OK writes it.
    ''' </summary>
    Private Const regLocation As String = "HKEY_CURRENT_USER\Software\symeLin\vellaLix\"
    Public Sub New(ByVal scheduler As DevExpress.XtraScheduler.SchedulerControl)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = My.Resources.mp16

        Me.lstCalendars.SchedulerControl = scheduler

        ' With Cancel as the default result, any close other than through btnOK reports Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' GetTypeList branches on Me.ExportType, which rgrpExport_EditValueChanged keeps in step
        ' with the radio group.
        Me.IDList = GetTypeList(Me.lstCalendars)
        Me.ExportType = rgrpExport.EditValue
        Me.Destination = rgrpDestination.EditValue
        My.Computer.Registry.SetValue(regLocation, "iCalDestination", Me.Destination)
        My.Computer.Registry.SetValue(regLocation, "iCalExportType", Me.ExportType)
        rgrpExport.EditValue = My.Computer.Registry.GetValue(regLocation, "iCalExportType", 0)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Function GetTypeList(ByVal listbox As DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl) As List(Of String)

        Dim idlist As New List(Of String)

        ' Type 0 returns only the current user's ID, type 1 every resource, and type 2 only the
        ' checked rows. List row i is taken as resource i in storage, so three rows with only the
        ' second checked give the ID of resource 1. Any other value gives an empty list.
        Select Case Me.ExportType
            Case Is = 0
                idlist.Add(CStr(My.MyApplication.UserID))
            Case Is = 1
                For i As Integer = 0 To listbox.Items.Count - 1
                    idlist.Add(String.Format("{0}", listbox.SchedulerControl.Storage.Resources.Items(i).Id))
                Next
            Case Is = 2
                For i As Integer = 0 To listbox.Items.Count - 1
                    If listbox.Items(i).CheckState = CheckState.Checked Then
                        idlist.Add(String.Format("{0}", listbox.SchedulerControl.Storage.Resources.Items(i).Id))
                    End If
                Next
        End Select


        Return idlist
    End Function

    Private Sub rgrpExport_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgrpExport.EditValueChanged
        ' Picking individual calendars only makes sense for type 2.
        Me.lstCalendars.Enabled = (CInt(rgrpExport.EditValue) = 2)
        Me.ExportType = rgrpExport.EditValue
    End Sub

    Private Sub iCalExportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' If the key or value is missing, the default of 0 is used.
        Destination = My.Computer.Registry.GetValue(regLocation, "iCalDestination", 0)
        ExportType = My.Computer.Registry.GetValue(regLocation, "iCalExportType", 0)

        Me.rgrpDestination.EditValue = Destination
        rgrpExport.EditValue = ExportType

        If My.MyApplication.NetworkVersion = False Then
            ExportType = 0
            Me.rgrpExport.EditValue = ExportType
            Me.grpCals.HideToCustomization()
            Me.grpCals.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.Height = 200
        End If
    End Sub
End Class
