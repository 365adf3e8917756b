' Adds a cosmetic-procedure tracking panel to a host DevExpress layout. Three check-plus-date
' editors record quotes sent, hospital forms faxed and paperwork sent, and two yes/no groups
' record hospital and anaesthetic payment. LoadControl must run first: it builds the editors,
' registers them as hidden layout items and hides the generic history fields they replace.
' LoadClient then binds the editors to one client history row, and can be called again to rebind
' to another row. Each check-plus-date editor pairs a boolean column with a date column.
Imports vellaLix.MPBF

Public Class CosmeticBase
    Implements IPracticeControl

    ''' <summary>
    ''' Created in LoadControl and rebound in LoadClient, so they stay Nothing until LoadControl has
    ''' run.
    ''' </summary>
    Private _chkdateQuotes As chkDateEdit
    Private _chkdateHospitalFormsFaxed As chkDateEdit
    Private _chkdatePaperworkSent As chkDateEdit
    Private _rbPayHospital As rbYesNo
    Private _rbPayAnaesthetic As rbYesNo

    ''' <summary>
    ''' The layout passed to LoadControl, which receives every item this class creates.
    ''' </summary>
    Private hostLayout As DevExpress.XtraLayout.LayoutControl

    ''' <summary>
    ''' Each editor is wrapped in a layout item with its caption text hidden, because the editor
    ''' carries its own label. The item is placed in HiddenItems, so it appears in the customization
    ''' form for the user to position rather than on the visible layout.
    ''' </summary>
    Public Sub LoadControl(ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl

        hostLayout = ClientLayoutControl

        _chkdateQuotes = New chkDateEdit
        _chkdateQuotes.CheckEdit1.Text = "Quotes sent"
        _chkdateQuotes.Name = "chkdateQuotes"
        Dim chkDateQuotesLayoutItem As New DevExpress.XtraLayout.LayoutControlItem()
        chkDateQuotesLayoutItem.Name = "chkDateQuotesLayoutItem"
        chkDateQuotesLayoutItem.Text = "chkDateQuotesLayoutItem"
        chkDateQuotesLayoutItem.TextVisible = False
        chkDateQuotesLayoutItem.ControlName = "chkDateQuotes"
        chkDateQuotesLayoutItem.CustomizationFormText = "chkDateQuotesLayoutItem"
        ' The item is added to the hidden collection before its control is assigned; the same
        ' order is repeated for all five editors.
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {chkDateQuotesLayoutItem})
        chkDateQuotesLayoutItem.Control = _chkdateQuotes

        _chkdateHospitalFormsFaxed = New chkDateEdit
        _chkdateHospitalFormsFaxed.CheckEdit1.Text = "Hospital forms faxed"
        _chkdateHospitalFormsFaxed.Name = "chkdateHospitalFormsFaxed"
        Dim chkDateHospitalFormsFaxedLayoutItem As New DevExpress.XtraLayout.LayoutControlItem()
        chkDateHospitalFormsFaxedLayoutItem.Name = "chkdateHospitalFormsFaxedLayoutItem"
        chkDateHospitalFormsFaxedLayoutItem.Text = "chkdateHospitalFormsFaxedLayoutItem"
        chkDateHospitalFormsFaxedLayoutItem.TextVisible = False
        chkDateHospitalFormsFaxedLayoutItem.ControlName = "chkdateHospitalFormsFaxed"
        chkDateHospitalFormsFaxedLayoutItem.CustomizationFormText = "chkdateHospitalFormsFaxedLayoutItem"
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {chkDateHospitalFormsFaxedLayoutItem})
        chkDateHospitalFormsFaxedLayoutItem.Control = _chkdateHospitalFormsFaxed

        _chkdatePaperworkSent = New chkDateEdit
        _chkdatePaperworkSent.CheckEdit1.Text = "Paperwork sent"
        _chkdatePaperworkSent.Name = "chkdatePaperworkSent"
        Dim chkDatePaperworkSentLayoutItem As New DevExpress.XtraLayout.LayoutControlItem()
        chkDatePaperworkSentLayoutItem.Name = "chkdatePaperworkSentLayoutItem"
        chkDatePaperworkSentLayoutItem.Text = "chkdatePaperworkSentLayoutItem"
        chkDatePaperworkSentLayoutItem.TextVisible = False
        chkDatePaperworkSentLayoutItem.ControlName = "chkdatePaperworkSent"
        chkDatePaperworkSentLayoutItem.CustomizationFormText = "chkdatePaperworkSentLayoutItem"
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {chkDatePaperworkSentLayoutItem})
        chkDatePaperworkSentLayoutItem.Control = _chkdatePaperworkSent

        ' The yes/no groups get no caption here, unlike the check-date editors whose check box
        ' text labels them.
        _rbPayHospital = New rbYesNo
        _rbPayHospital.Name = "rbPayHospital"
        Dim rbPayHospitalLayoutItem As New DevExpress.XtraLayout.LayoutControlItem()
        rbPayHospitalLayoutItem.Name = "rbPayHospitalLayoutItem"
        rbPayHospitalLayoutItem.Text = "rbPayHospitalLayoutItem"
        rbPayHospitalLayoutItem.TextVisible = False
        rbPayHospitalLayoutItem.ControlName = "rbPayHospital"
        rbPayHospitalLayoutItem.CustomizationFormText = "rbPayHospitalLayoutItem"
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {rbPayHospitalLayoutItem})
        rbPayHospitalLayoutItem.Control = _rbPayHospital

        _rbPayAnaesthetic = New rbYesNo
        _rbPayAnaesthetic.Name = "rbPayAnaesthetic"
        Dim rbPayAnaestheticLayoutItem As New DevExpress.XtraLayout.LayoutControlItem()
        rbPayAnaestheticLayoutItem.Name = "rbPayAnaestheticLayoutItem"
        rbPayAnaestheticLayoutItem.Text = "rbPayAnaestheticLayoutItem"
        rbPayAnaestheticLayoutItem.TextVisible = False
        rbPayAnaestheticLayoutItem.ControlName = "rbPayAnaesthetic"
        rbPayAnaestheticLayoutItem.CustomizationFormText = "rbPayAnaestheticLayoutItem"
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {rbPayAnaestheticLayoutItem})
        rbPayAnaestheticLayoutItem.Control = _rbPayAnaesthetic

        ' These generic items use the same columns the new editors bind to in LoadClient, so
        ' hiding them stops a user from placing a second editor for the same field. Each lookup
        ' expects the named item to exist in the host layout.
        With hostLayout.Items
            .FindByName("HBool13").ShowInCustomizationForm = False
            .FindByName("HBool23").ShowInCustomizationForm = False
            .FindByName("HBool10").ShowInCustomizationForm = False
            .FindByName("HBool2").ShowInCustomizationForm = False
            .FindByName("HBool12").ShowInCustomizationForm = False
            .FindByName("HDate1").ShowInCustomizationForm = False
            .FindByName("HDate2").ShowInCustomizationForm = False
            .FindByName("HDate3").ShowInCustomizationForm = False
        End With

    End Sub

    ''' <summary>
    ''' Requires LoadControl to have run, since it dereferences the editor fields. ClientHistoryRow
    ''' is passed ByRef but never reassigned here.
    ''' </summary>
    Public Sub LoadClient(ByRef ClientHistoryRow As ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

        ' A non-zero binding count converts to True. On the first call the count is 0 and removal
        ' is skipped. On a later call it is 1, so the single binding from the previous call is
        ' removed from each of the eight editors. This relies on each editor having exactly one
        ' binding, which only this method adds.
        If _chkdateQuotes.CheckEdit1.DataBindings.Count Then

            _chkdateQuotes.CheckEdit1.DataBindings.RemoveAt(0)
            _chkdateQuotes.DateEdit1.DataBindings.RemoveAt(0)
            _chkdatePaperworkSent.CheckEdit1.DataBindings.RemoveAt(0)
            _chkdatePaperworkSent.DateEdit1.DataBindings.RemoveAt(0)
            _chkdateHospitalFormsFaxed.CheckEdit1.DataBindings.RemoveAt(0)
            _chkdateHospitalFormsFaxed.DateEdit1.DataBindings.RemoveAt(0)
            _rbPayHospital.rgrpYesNo.DataBindings.RemoveAt(0)
            _rbPayAnaesthetic.rgrpYesNo.DataBindings.RemoveAt(0)

        End If

        ' Quotes uses HDate1 and HBool10, paperwork uses HDate2 and HBool13, and hospital forms
        ' uses HDate3 and HBool23. Formatting is off, so EditValue is exchanged with the row
        ' column without format conversion.
        _chkdateQuotes.DateEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HDate1", False))
        _chkdateQuotes.CheckEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HBool10", False))

        _chkdatePaperworkSent.DateEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HDate2", False))
        _chkdatePaperworkSent.CheckEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HBool13", False))

        _chkdateHospitalFormsFaxed.DateEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HDate3", False))
        _chkdateHospitalFormsFaxed.CheckEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HBool23", False))

        ' HBool12 holds the anaesthetic payment answer and HBool2 the hospital payment answer.
        _rbPayAnaesthetic.rgrpYesNo.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HBool12", False))
        _rbPayHospital.rgrpYesNo.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", ClientHistoryRow, "HBool2", False))

    End Sub

    Public Sub LoadConsultation(ByRef ConsultationRow As ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
    End Sub

    ''' <summary>
    ''' Plain storage for the host; nothing else in this class reads it.
    ''' </summary>
    Public Property ConsultationField As String Implements IPracticeControl.ConsultationField
        Set(value As String)
            _consultationField = value
        End Set
        Get
            Return _consultationField
        End Get
    End Property

    Private _consultationRow As ConsultationDataSet.ConsultationRow

    Private _consultationField As String

    Public Property LayoutItemName As String Implements IPracticeControl.LayoutItemName
        Set(value As String)
            _layoutItemName = value
        End Set
        Get
            Return _layoutItemName
        End Get
    End Property

    Private _layoutItemName As String

    Public Property Title As String Implements IPracticeControl.Title
        Set(value As String)
            _title = value
        End Set
        Get
            Return _title
        End Get
    End Property

    Private _title As String

    ''' <summary>
    ''' Edits reach the client history row through the bindings set in LoadClient rather than
    ''' through this method.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save
    End Sub

End Class
