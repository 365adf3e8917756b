' Plugs an oral pathology panel into a host DevExpress layout and binds its editors to one
' consultation row. LoadControl runs first. It hides the host's generic numeric, text and boolean
' items that this panel edits instead, and registers the panel as a hidden layout item of the
' host. It also remembers the shared application-data folder and restores the panel's own saved
' arrangement from there. LoadConsultation then rebinds each editor to the given row, so edits
' flow into the dataset columns. Opening the panel's customization form writes a time-stamped
' backup of the arrangement through SaveLayout, and closing it overwrites the main layout file the
' same way.
Imports DevExpress
Imports System.IO

Public Class Oral_Pathology
    Implements IPracticeControl

    ''' <summary>
    ''' Folder for the layout XML files. It is set in LoadControl and read by SaveLayout, so
    ''' SaveLayout depends on LoadControl having run first.
    ''' </summary>
    Dim _userDir As String

    Dim hostLayout As DevExpress.XtraLayout.LayoutControl           'Reference to the user control's hosting layout control

    ''' <summary>
    ''' Row last passed to LoadConsultation; the editor bindings point at this object.
    ''' </summary>
    Dim currentConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow

    Dim _clientName As String
    Dim _appointmentDate As Date


#Region "Properties"
    Private _consultationField As String
    Public Property ConsultationField() As String Implements IPracticeControl.ConsultationField
        Get
            Return _consultationField
        End Get
        Set(ByVal Value As String)
            _consultationField = Value
        End Set
    End Property

    Private _layoutItemName As String
    Public Property LayoutItemName() As String Implements IPracticeControl.LayoutItemName
        Get
            Return _layoutItemName
        End Get
        Set(ByVal Value As String)
            _layoutItemName = Value
        End Set
    End Property

#End Region

#Region "LoadControl"

    ''' <summary>
    ''' Must be called before a consultation is loaded or the layout is saved. Each FindByName
    ''' result below is dereferenced at once, so the host layout must contain every named item in
    ''' these ranges.
    ''' </summary>
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl

        hostLayout = ClientLayoutControl

        Dim strItemName As String

        'make sure the client history data fields are not displayed
        Dim i As Integer
        ' Taking an item out of the customization form keeps users from dragging that host field
        ' back into view while this panel edits it.
        For i = 37 To 38
            strItemName = "CNumeric" & i
            hostLayout.Items.FindByName(strItemName).ShowInCustomizationForm = False
        Next i
        'consultation data fields
        For i = 49 To 61
            strItemName = "CText" & i
            hostLayout.Items.FindByName(strItemName).ShowInCustomizationForm = False
        Next i
        ' CBool134 to CBool140 are the same seven columns the check boxes bind to in
        ' LoadConsultation, so the host no longer offers them beside this panel.
        For i = 134 To 140
            strItemName = "CBool" & i
            hostLayout.Items.FindByName(strItemName).ShowInCustomizationForm = False
        Next i

        'Create a new layout item for the user control
        Dim oralLayoutItem As New DevExpress.XtraLayout.LayoutControlItem
        oralLayoutItem.Name = "OralPathologyLayoutItem"
        ' Placing the item in HiddenItems rather than in the visible layout means the panel starts
        ' off-screen and appears in the host's customization list. From there the user can drag it
        ' in, and the name identifies it when a host layout is saved or restored.
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {oralLayoutItem})

        ' The panel itself is the hosted control; its caption is hidden so no label takes space
        ' beside it.
        oralLayoutItem.Control = Me
        oralLayoutItem.Text = "OralPathologyLayoutItem"
        oralLayoutItem.TextVisible = False
        oralLayoutItem.CustomizationFormText = "OralPathologyLayoutItem"

        ' AllUsersApplicationData is shared by every account on the machine, so one saved
        ' arrangement applies to all users.
        _userDir = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim strLayoutFile As String = Path.Combine(_userDir, "OralPathologyLayout.xml")

        ' With no saved file, the arrangement from the designer stays as it is.
        If System.IO.File.Exists(strLayoutFile) Then
            Oral_PathologyLayout.RestoreLayoutFromXml(strLayoutFile)
        End If

    End Sub
#End Region

#Region "Load Data"

    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

    End Sub

    ''' <summary>
    ''' The row is read and stored but not reassigned, so the ByRef parameters pass nothing back to
    ''' the caller.
    ''' </summary>
    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation

        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)

        currentConsultationRow = ConsultationRow

        'Clear existing bindings
        If pMainComplaintMemoEdit.DataBindings.Count > 0 Then pMainComplaintMemoEdit.DataBindings.RemoveAt(0)
        If pPathologySpecificHistoryMemoEdit.DataBindings.Count > 0 Then pPathologySpecificHistoryMemoEdit.DataBindings.RemoveAt(0)
        If pComplicationsDiscussedMemoEdit.DataBindings.Count > 0 Then pComplicationsDiscussedMemoEdit.DataBindings.RemoveAt(0)
        If pDentalFindingsMemoEdit.DataBindings.Count > 0 Then pDentalFindingsMemoEdit.DataBindings.RemoveAt(0)
        If pExaminationNeckMemoEdit.DataBindings.Count > 0 Then pExaminationNeckMemoEdit.DataBindings.RemoveAt(0)
        If SPLocation.DataBindings.Count > 0 Then SPLocation.DataBindings.RemoveAt(0)
        If SPCharacteristics.DataBindings.Count > 0 Then SPCharacteristics.DataBindings.RemoveAt(0)
        If SPSize.DataBindings.Count > 0 Then SPSize.DataBindings.RemoveAt(0)
        If SPTypeLesion.DataBindings.Count > 0 Then SPTypeLesion.DataBindings.RemoveAt(0)
        If BPCharacteristics.DataBindings.Count > 0 Then BPCharacteristics.DataBindings.RemoveAt(0)
        If BPLocation.DataBindings.Count > 0 Then BPLocation.DataBindings.RemoveAt(0)
        If BPSize.DataBindings.Count > 0 Then BPSize.DataBindings.RemoveAt(0)
        If BPTypeLesion.DataBindings.Count > 0 Then BPTypeLesion.DataBindings.RemoveAt(0)
        If pOral_OcclusionClass1.DataBindings.Count > 0 Then pOral_OcclusionClass1.DataBindings.RemoveAt(0)
        If pOral_Perio1.DataBindings.Count > 0 Then pOral_Perio1.DataBindings.RemoveAt(0)
        If pchkLNP.DataBindings.Count > 0 Then pchkLNP.DataBindings.RemoveAt(0)
        If pchkBleeding.DataBindings.Count > 0 Then pchkBleeding.DataBindings.RemoveAt(0)
        If pchkBruising.DataBindings.Count > 0 Then pchkBruising.DataBindings.RemoveAt(0)
        If pchkIANP.DataBindings.Count > 0 Then pchkIANP.DataBindings.RemoveAt(0)
        If pchkInfection.DataBindings.Count > 0 Then pchkInfection.DataBindings.RemoveAt(0)
        If pchkPain.DataBindings.Count > 0 Then pchkPain.DataBindings.RemoveAt(0)
        If pchkSwelling.DataBindings.Count > 0 Then pchkSwelling.DataBindings.RemoveAt(0)

        'bind to field in dataset
        pMainComplaintMemoEdit.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText49"))
        pPathologySpecificHistoryMemoEdit.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText50"))
        pComplicationsDiscussedMemoEdit.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText51"))
        pDentalFindingsMemoEdit.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText52"))
        pExaminationNeckMemoEdit.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText62"))
        SPLocation.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText53"))
        SPCharacteristics.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText54"))
        SPSize.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText55"))
        SPTypeLesion.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText56"))
        BPCharacteristics.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText57"))
        BPLocation.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText58"))
        BPSize.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText59"))
        BPTypeLesion.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CText60"))
        pOral_OcclusionClass1.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CNumeric69"))
        pOral_Perio1.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CNumeric70"))
        pchkLNP.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool134"))
        pchkBleeding.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool135"))
        pchkBruising.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool136"))
        pchkIANP.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool137"))
        pchkInfection.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool138"))
        pchkPain.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool139"))
        pchkSwelling.DataBindings.Add(New Binding("EditValue", currentConsultationRow, "CBool140"))

    End Sub

#End Region

#Region "Title"

    Private _title As String

    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Closing the customization form marks the end of the user's rearranging, so the result
    ''' overwrites the main file that LoadControl restores.
    ''' </summary>
    Private Sub Oral_PathologyLayout_HideCustomization(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Oral_PathologyLayout.HideCustomization

        SaveLayout(False)

    End Sub

    ''' <summary>
    ''' When BackupCopyOnly is True, a new file is written whose name ends in the current time as 14
    ''' digits (yyyyMMddHHmmss), so two backups made in the same second share one name. When it is
    ''' False, OralPathologyLayout.xml is overwritten.
    ''' </summary>
    Friend Sub SaveLayout(ByVal BackupCopyOnly As Boolean)

        ' Creating the folder sits outside the Try, so a failure here reaches the caller, while a
        ' failure writing the XML is caught below.
        If Not My.Computer.FileSystem.DirectoryExists(_userDir) Then
            My.Computer.FileSystem.CreateDirectory(_userDir)
        End If

        Try

            Dim layoutFile As String
            If BackupCopyOnly Then
                layoutFile = Path.Combine(_userDir, String.Format("OralPathologyLayout_Backup_{0}.xml", Format(Now, "yyyyMMddHHmmss")))
            Else
                layoutFile = Path.Combine(_userDir, "OralPathologyLayout.xml")
            End If

            Oral_PathologyLayout.SaveLayoutToXml(layoutFile)

        Catch ex2 As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opening the form saves a backup first, which keeps the arrangement as it was before this
    ''' session, since closing the form will overwrite the main file.
    ''' </summary>
    Private Sub Oral_PathologyLayout_ShowCustomization(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Oral_PathologyLayout.ShowCustomization

        SaveLayout(True)

    End Sub

    Public Sub Save() Implements IPracticeControl.Save

    End Sub

End Class
