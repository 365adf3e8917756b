' Hosts two plus/minus counters and a notes box, and stores them together in one consultation
' field as a semicolon-joined string such as "2;-1;notes;". LoadControl registers this control as
' a hidden layout item in the host layout. LoadConsultation parses the field into the editors.
' After that, every edit rebuilds the string and writes it back into the same row.
' LoadConsultation must run before any edit, because it sets the row and attaches the handlers.
Imports vellaLix.MPBF
Imports System.Text
Public Class Scoliosis
    Implements IPracticeControl

    Private hostLayout As DevExpress.XtraLayout.LayoutControl
    Private currentConsultationRow As ConsultationDataSet.ConsultationRow
    Private _clientName As String
    Private _appointmentDate As Date

    Public Property ConsultationField As String Implements IPracticeControl.ConsultationField
    Public Property LayoutItemName As String Implements IPracticeControl.LayoutItemName

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ConsultationField As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LayoutItemName = LayoutItemName
        Me.ConsultationField = ConsultationField
        Me.Title = Title
    End Sub

    Public Sub LoadControl(ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl

        ' This expects the host layout to already contain an item named after ConsultationField,
        ' which is hidden from the customization form.
        hostLayout.Items.FindByName(ConsultationField).ShowInCustomizationForm = False

        Dim LayoutControlItem1 As New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem1.Name = LayoutItemName
        ' Adding the new item to HiddenItems lets the user place it from the customization form.
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem1})
        LayoutControlItem1.Control = Me
        LayoutControlItem1.Text = LayoutItemName
        LayoutControlItem1.TextVisible = False
        LayoutControlItem1.CustomizationFormText = LayoutItemName
    End Sub

    Public Sub LoadClient(ByRef ClientHistoryRow As ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

    End Sub

    Public Sub LoadConsultation(ByRef ConsultationRow As ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        currentConsultationRow = Nothing
        currentConsultationRow = ConsultationRow
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)

        ' Detaching the handlers first stops the editor updates below from firing a write-back
        ' into the row that is still being read.
        RemoveHandlers()

        ' An empty or null field gives an empty string, so both counters reset to 0 and the notes
        ' are cleared.
        If currentConsultationRow.Item(ConsultationField).ToString = String.Empty Then

            For i As Integer = 1 To 2
                DirectCast(LayoutControl1.Controls("ctlPlusMinus" & i), ctlPlusMinus).EditValue = 0
            Next
            ScoliosisNotesTextEdit.Text = ""
        Else

            Dim _str As String = currentConsultationRow.Item(ConsultationField).ToString
            ' For example, "3;-1;stiff;" splits into "3", "-1", "stiff" and "". The field needs at
            ' least three parts, and the first two must be empty or whole numbers.
            Dim _arr() As String = _str.Split(";"c)

            For i As Integer = 1 To 2
                If _arr(i - 1) = String.Empty Then
                    DirectCast(LayoutControl1.Controls("ctlPlusMinus" & i), ctlPlusMinus).EditValue = 0
                Else
                    DirectCast(LayoutControl1.Controls("ctlPlusMinus" & i), ctlPlusMinus).EditValue = CInt(_arr(i - 1))
                End If
            Next
            ScoliosisNotesTextEdit.Text = _arr(2)
        End If
        AddHandlers()
    End Sub

    Private Sub RemoveHandlers()
        RemoveHandler CtlPlusMinus1.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged
        RemoveHandler CtlPlusMinus2.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged

        RemoveHandler ScoliosisNotesTextEdit.EditValueChanged, AddressOf TextEdit_EditValueChanged
    End Sub

    Private Sub AddHandlers()
        AddHandler CtlPlusMinus1.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged
        AddHandler CtlPlusMinus2.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged

        AddHandler ScoliosisNotesTextEdit.EditValueChanged, AddressOf TextEdit_EditValueChanged
    End Sub

    Private Sub TextEdit_EditValueChanged(sender As Object, e As EventArgs)
        ' A notes edit reuses the counter routine, so the whole string is rebuilt either way.
        ctlPlusMinus_EditValueChanged()
    End Sub

    ''' <summary>
    ''' For example, counters 2 and 0 with notes "a;b" give "2;0;a:b;". Semicolons in the notes
    ''' become colons so that splitting still yields three fields.
    ''' </summary>
    Private Sub ctlPlusMinus_EditValueChanged()
        Dim sb As New StringBuilder
        Dim val As Integer
        For i As Integer = 1 To 2
            val = CInt(DirectCast(LayoutControl1.Controls("ctlPlusMinus" & i), ctlPlusMinus).EditValue)
            sb.Append(val.ToString)
            sb.Append(";")
        Next
        sb.Append(Replace(ScoliosisNotesTextEdit.Text, ";", ":"))
        sb.Append(";")

        currentConsultationRow.BeginEdit()

        ' When all values are defaults, the field is set to Nothing rather than storing "0;0;;",
        ' so the next load takes the empty branch.
        If sb.ToString = "0;0;;" Then
            currentConsultationRow.Item(ConsultationField) = Nothing
        Else
            currentConsultationRow.Item(ConsultationField) = sb.ToString
        End If


        currentConsultationRow.EndEdit()
    End Sub

    Public Property Title As String Implements IPracticeControl.Title

    Public Sub Save() Implements IPracticeControl.Save

    End Sub
End Class
