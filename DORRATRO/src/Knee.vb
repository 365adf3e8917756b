' A user control that edits thirteen pairs of left and right integers and keeps them in step with
' one text column of a consultation row, stored as 26 semicolon-separated values. LoadControl puts
' the control into a host layout as a hidden item and hides the host item named by
' ConsultationField from the customization form. LoadConsultation fills the thirteen pair controls
' from the stored string while their change handlers are detached, then attaches them. After that,
' any edit rebuilds the whole string and writes it straight into the row, so the handler cannot
' run before LoadConsultation has set _consultationRow.
Imports DevExpress.XtraLayout
Imports vellaLix.MPBF.ConsultationDataSet

Public Class Knee
    Implements IPracticeControl


    Dim hostLayout As LayoutControl

    ''' <summary>
    ''' Row being edited; the change handler writes every edit straight into it.
    ''' </summary>
    Dim _consultationRow As ConsultationRow = Nothing

    Dim _clientName As String
    Dim _appointmentDate As Date

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' ConsultationField serves both as the row column name and as the name of the host layout item
    ''' that LoadControl hides.
    ''' </summary>
    Public Sub New(Title As String, LayoutItemName As String, ConsultationField As String)
        InitializeComponent()
        Me.LayoutItemName = LayoutItemName
        Me.ConsultationField = ConsultationField
        Me.Title = Title
    End Sub

    Private _consultationField As String

    Public Property ConsultationField() As String Implements IPracticeControl.ConsultationField
        Get
            Return _consultationField
        End Get
        Set(ByVal value As String)
            _consultationField = value
        End Set
    End Property


    Private _layoutItemName As String
    Public Property LayoutItemName() As String Implements IPracticeControl.LayoutItemName
        Get
            Return _layoutItemName
        End Get
        Set(ByVal value As String)
            _layoutItemName = value
        End Set
    End Property

    Public Sub LoadControl(ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl

        hostLayout = ClientLayoutControl

        ' The host layout must contain an item named exactly as ConsultationField, or this lookup
        ' has nothing to change.
        hostLayout.Items.FindByName(ConsultationField).ShowInCustomizationForm = False

        Dim controlLayoutItem As New LayoutControlItem
        controlLayoutItem.Name = LayoutItemName
        ' The new item starts in the hidden items list, so the control appears only once it is
        ' moved into the layout through customization.
        hostLayout.HiddenItems.AddRange(New BaseLayoutItem() {controlLayoutItem})
        controlLayoutItem.Control = Me
        controlLayoutItem.Text = LayoutItemName
        ' The caption is hidden on the form, but CustomizationFormText keeps the name readable in
        ' the customization list.
        controlLayoutItem.TextVisible = False
        controlLayoutItem.CustomizationFormText = LayoutItemName
    End Sub

    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient
    End Sub

    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _consultationRow = Nothing
        _consultationRow = ConsultationRow
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)

        ' Handlers are detached so that setting values below does not fire the change handler and
        ' rewrite the row from a half-loaded set of controls.
        RemoveHandlers()

        ' A null column also gives an empty string here, so a missing value shows as all zeros.
        If _consultationRow.Item(ConsultationField).ToString = String.Empty Then
            For i As Integer = 1 To 13
                CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).ctlLeft.EditValue = 0
                CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).ctlRight.EditValue = 0
            Next
        Else
            ' Fields alternate left, right per control, e.g. "3;-1;0;0;..." gives control 1 left 3
            ' and right -1. The string must hold at least 26 fields; the trailing ";" written by
            ' the handler adds an empty 27th field that is never read.
            Dim values As String() = _consultationRow.Item(ConsultationField).ToString.Split(";"c)

            ' knt walks even indexes and RightIndex odd ones; for i = 3 they are 4 and 5.
            Dim knt As Integer = 0
            Dim RightIndex As Integer = 1

            For i As Integer = 1 To 13

                ' An empty field loads as 0 instead of going through CInt.
                If values(knt) = String.Empty Then
                    CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).LeftValue = 0
                Else
                    CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).LeftValue = CInt(values(knt))
                End If

                If values(RightIndex) = String.Empty Then
                    CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).RightValue = 0
                Else
                    CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).RightValue = CInt(values(RightIndex))
                End If

                knt = knt + 2
                RightIndex = RightIndex + 2
            Next
        End If

        ' Handlers are attached again only after all thirteen controls hold the loaded values.
        AddHandlers()

    End Sub

    ''' <summary>
    ''' All thirteen controls share one handler. Removing it before each AddHandlers call stops
    ''' repeated loads from attaching it twice, which would make one edit write the row twice.
    ''' </summary>
    Private Sub RemoveHandlers()
        RemoveHandler CtlDoublePlusMinus1.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus2.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus3.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus4.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus5.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus6.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus7.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus8.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus9.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus10.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus11.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus12.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        RemoveHandler CtlDoublePlusMinus13.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
    End Sub

    Private Sub AddHandlers()
        AddHandler CtlDoublePlusMinus1.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus2.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus3.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus4.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus5.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus6.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus7.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus8.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus9.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus10.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus11.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus12.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
        AddHandler CtlDoublePlusMinus13.EditValueChanged, AddressOf ctlDoublePlusMinus1_EditValueChanged
    End Sub

    ''' <summary>
    ''' Ignores which control changed and rebuilds all 26 values from every control, found by name
    ''' in LayoutControl1.
    ''' </summary>
    Private Sub ctlDoublePlusMinus1_EditValueChanged()

        Dim s As New System.Text.StringBuilder

        Dim value As Integer

        For i As Integer = 1 To 13
            value = CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).LeftValue
            s.Append(value.ToString)
            s.Append(";")

            value = CType(LayoutControl1.Controls.Item("ctlDoublePlusMinus" & i), ctlDoublePlusMinus).RightValue
            s.Append(value.ToString)
            s.Append(";")
        Next

        _consultationRow.BeginEdit()
        ' The comparison string is "0;" repeated 26 times (52 characters). When every value is
        ' zero the column is cleared, which LoadConsultation reads back as all zeros.
        If s.ToString = New System.Text.StringBuilder().Insert(0, "0;", 26).ToString Then
            _consultationRow.Item(ConsultationField) = Nothing
        Else
            _consultationRow.Item(Me.ConsultationField) = s.ToString
        End If
        _consultationRow.EndEdit()

    End Sub

    Private _title As String

    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    ''' <summary>
    ''' The row is already updated on every edit by the change handler, so Save does no work.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save

    End Sub
End Class
