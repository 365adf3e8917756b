' Edits one consultation field, stored as a semicolon-delimited string, through a double
' plus-minus control, two plus-minus selectors and two text boxes. LoadControl hooks the control
' into the host layout as a hidden item. LoadConsultation keeps the row, parses its field into the
' controls with change handlers detached, then reattaches them. After that, every edit rebuilds
' the whole string and writes it straight back to the stored row, so LoadConsultation must run
' before any edit reaches the write-back.
Imports vellaLix.MPBF
Imports System.Text
Imports DevExpress.XtraLayout
Imports vellaLix.MPBF.ConsultationDataSet
Imports vellaLix.MPBF.ClientHistoryDataSet
Public Class TSpine
    Implements IPracticeControl

    Dim hostLayout As LayoutControl
    ''' <summary>
    ''' Row that every edit writes to; it is set only by LoadConsultation, and the write-back in
    ''' ctlPlusMinus_EditValueChanged dereferences it.
    ''' </summary>
    Dim _consultationRow As ConsultationRow
    Dim _clientName As String
    Dim _appointmentDate As Date
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' LayoutItemName and ConsultationField set here are read later by LoadControl and
    ''' LoadConsultation, so both must be given before those calls.
    ''' </summary>
    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ConsultationField As String)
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
    ''' <summary>
    ''' Loads controls related to Consultation
    ''' </summary>
    ''' <param name="ClientLayoutControl">LayoutControl hosting this user control</param>
    ''' <remarks></remarks>
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl
        ' FindByName expects the host layout to already contain an item named after
        ' ConsultationField; that raw-field item is kept out of the customization form so only
        ' this control edits the value.
        hostLayout.Items.FindByName(ConsultationField).ShowInCustomizationForm = False
        Dim lci As New LayoutControlItem
        lci.Name = LayoutItemName
        ' The new item goes into HiddenItems, so the control is not placed in the layout until a
        ' user drags it in from the customization form, where it appears as LayoutItemName.
        hostLayout.HiddenItems.AddRange(New LayoutControlItem() {lci})
        lci.Control = Me
        lci.Text = LayoutItemName
        lci.TextVisible = False
        lci.CustomizationFormText = LayoutItemName
    End Sub
    ''' <summary>
    ''' Loads data related to the Client: bio and history
    ''' </summary>
    ''' <param name="ClientHistoryRow">Row containning client's history</param>
    ''' <remarks></remarks>
    Public Sub LoadClient(ByRef ClientHistoryRow As ClientHistoryRow) Implements IPracticeControl.LoadClient

    End Sub
    ''' <summary>
    ''' Loads data related to the Client's most recent Consultation
    ''' </summary>
    ''' <param name="ConsultationRow">Row with client's most recent Consultation infor based on AppointmentGUID</param>
    ''' <remarks></remarks>
    Public Sub LoadConsultation(ByRef ConsultationRow As ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _consultationRow = Nothing
        _consultationRow = ConsultationRow
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)
        ' Handlers are detached while values are pushed into the controls, otherwise each
        ' assignment would fire the write-back and rewrite the row mid-load from partly updated
        ' controls.
        RemoveHandlers()
        ' An empty field resets every control to zero or empty text.
        If _consultationRow.Item(ConsultationField).ToString = String.Empty Then
            CtlDoublePlusMinus1.ctlLeft.EditValue = 0
            CtlDoublePlusMinus1.ctlRight.EditValue = 0
            For i = 1 To 2

                DirectCast(Me.LayoutControl1.Controls("ctlPlusMinus" & CStr(i)), DORRATRO.ctlPlusMinus).EditValue = 0
            Next
            Me.PARibSpringingTextLeft.EditValue = ""
            Me.PARibSpringingTextRight.EditValue = ""
        Else
            ' Expected layout is left;right;selector1;selector2;leftText;rightText; so indexes 0
            ' to 5 must exist, and a shorter string throws here. Example "2;-1;0;3;tender;;" gives
            ' left 2, right -1, ctlPlusMinus1 0, ctlPlusMinus2 3, left text "tender", right text
            ' empty.
            Dim s() As String = _consultationRow.Item(ConsultationField).ToString().Split(";"c)
            If s(0) = String.Empty Then
                CtlDoublePlusMinus1.LeftValue = 0
            Else
                CtlDoublePlusMinus1.LeftValue = CInt(s(0))
            End If
            If s(1) = String.Empty Then
                CtlDoublePlusMinus1.RightValue = 0
            Else
                CtlDoublePlusMinus1.RightValue = CInt(s(1))
            End If

            ' s(2) and s(3) go to ctlPlusMinus1 and ctlPlusMinus2, found by name in
            ' LayoutControl1.Controls; an empty part becomes 0.
            For i = 1 To 2
                If s(i + 1) = String.Empty Then
                    DirectCast(Me.LayoutControl1.Controls("ctlPlusMinus" & CStr(i)), DORRATRO.ctlPlusMinus).EditValue = 0
                Else
                    DirectCast(Me.LayoutControl1.Controls("ctlPlusMinus" & CStr(i)), DORRATRO.ctlPlusMinus).EditValue = CInt(s(i + 1))

                End If
            Next
            Me.PARibSpringingTextLeft.EditValue = s(4)
            Me.PARibSpringingTextRight.EditValue = s(5)
        End If
        ' Handlers are reattached only after every control holds the loaded values.
        AddHandlers()
    End Sub
    Private Sub RemoveHandlers()
        RemoveHandler Me.CtlPlusMinus1.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged

        RemoveHandler Me.CtlPlusMinus2.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged
        RemoveHandler Me.CtlDoublePlusMinus1.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged

        RemoveHandler Me.PARibSpringingTextLeft.EditValueChanged, AddressOf TextEdit_EditValueChanged
        RemoveHandler Me.PARibSpringingTextRight.EditValueChanged, AddressOf TextEdit_EditValueChanged
    End Sub

    Private Sub AddHandlers()
        AddHandler Me.CtlPlusMinus1.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged

        AddHandler Me.CtlPlusMinus2.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged
        AddHandler Me.CtlDoublePlusMinus1.EditValueChanged, AddressOf ctlPlusMinus_EditValueChanged

        AddHandler Me.PARibSpringingTextLeft.EditValueChanged, AddressOf TextEdit_EditValueChanged
        AddHandler Me.PARibSpringingTextRight.EditValueChanged, AddressOf TextEdit_EditValueChanged
    End Sub

    ''' <summary>
    ''' Text changes share the plus-minus write-back so both kinds of edit produce the same string.
    ''' </summary>
    Private Sub TextEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ctlPlusMinus_EditValueChanged()
    End Sub

    ''' <summary>
    ''' Rebuilds the entire field from all six controls on every change, in the same order
    ''' LoadConsultation parses, so one edit rewrites every part.
    ''' </summary>
    Private Sub ctlPlusMinus_EditValueChanged()
        Dim sbValue As New StringBuilder

        sbValue.Append(Me.CtlDoublePlusMinus1.LeftValue.ToString)
        sbValue.Append(";")
        sbValue.Append(Me.CtlDoublePlusMinus1.RightValue.ToString)
        sbValue.Append(";")

        For i = 1 To 2
            sbValue.Append(DirectCast(Me.LayoutControl1.Controls("ctlPlusMinus" & CStr(i)), DORRATRO.ctlPlusMinus).EditValue.ToString)
            sbValue.Append(";")
        Next

        ' Semicolons typed by the user become colons so the text cannot add delimiters and shift
        ' the parts; "a;b" is stored as "a:b".
        sbValue.Append(Replace(Me.PARibSpringingTextLeft.Text, ";", ":"))
        sbValue.Append(";")

        sbValue.Append(Replace(Me.PARibSpringingTextRight.Text, ";", ":"))
        ' The trailing semicolon makes the stored string split into seven parts, the last one
        ' empty.
        sbValue.Append(";")

        ' BeginEdit and EndEdit wrap the single assignment so the row sees one edit.
        _consultationRow.BeginEdit()
        ' Four zero selectors and two empty texts store Nothing instead of bare values.
        If sbValue.ToString = "0;0;0;0;;;" Then
            _consultationRow.Item(ConsultationField) = Nothing
        Else
            _consultationRow.Item(ConsultationField) = sbValue.ToString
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
    ''' Nothing is done here because each edit has already been written into the consultation row.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save

    End Sub



End Class
