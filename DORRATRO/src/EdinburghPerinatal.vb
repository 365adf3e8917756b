' A ten-question form, each question a four-choice radio group, that restores its answers from a
' consultation row and writes them back as they change. LoadControl places the control in a host
' layout as a hidden item. LoadConsultation splits the row's CText45 string into one saved value
' per question. It detaches the score handlers while it sets the answers and reattaches them
' after. From then on, any answer change runs RbDASS1_ScoreChanged, which rebuilds CText45 from
' all ten questions, writes it to the same row and shows the total. LoadConsultation must
' therefore run before any change, because the handler writes through currentConsultationRow.
Imports DevExpress.XtraEditors.Repository
Public Class EdinburghPerinatal
    Implements IPracticeControl

#Region "Class Declarations"
    ''' <summary>
    ''' Set by LoadControl to the layout this control is added to; it is not read again in this
    ''' class.
    ''' </summary>
    Private hostLayout As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Kept from LoadConsultation but not read anywhere else in this class.
    ''' </summary>
    Private _clientName As String
    ''' <summary>
    ''' Row shared by LoadConsultation, which reads CText45, and the score handler, which overwrites
    ''' it.
    ''' </summary>
    Private currentConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow
    Private _ConsultationField As String
    Private _LayoutItemName As String
    Private _Title As String
#End Region
#Region "Control Loading"
    Private Sub Question1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question1.Load
        ' Each choice's index becomes its value, so picking the third choice ("Definitely not so
        ' much now") gives a score of 2.
        Dim rgItems As RepositoryItemRadioGroup = Question1.RadioGroup1.Properties
        rgItems.Items(0).Description = "As much as I always could"
        rgItems.Items(1).Description = "Not quite so much now"
        rgItems.Items(2).Description = "Definitely not so much now"
        rgItems.Items(3).Description = "Not as all"
        rgItems.Items(0).Value = 0
        rgItems.Items(1).Value = 1
        rgItems.Items(2).Value = 2
        rgItems.Items(3).Value = 3
    End Sub

    Private Sub Question2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question2.Load
        Dim rgItems As RepositoryItemRadioGroup = Question2.RadioGroup1.Properties
        rgItems.Items(0).Description = "As much as I ever did"
        rgItems.Items(1).Description = "Rather less than I used to"
        rgItems.Items(2).Description = "Definitely less than I used to"
        rgItems.Items(3).Description = "Hardly as all"
        rgItems.Items(0).Value = 0
        rgItems.Items(1).Value = 1
        rgItems.Items(2).Value = 2
        rgItems.Items(3).Value = 3
    End Sub

    Private Sub Question3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question3.Load
        ' Only the captions are set here, so these choices keep whatever Value the EP_3210 control
        ' already gives them.
        Dim rgItems As RepositoryItemRadioGroup = Question3.RadioGroup1.Properties
        rgItems.Items(0).Description = "Yes, most of the time"
        rgItems.Items(1).Description = "Yes, some of the time"
        rgItems.Items(2).Description = "Not very often"
        rgItems.Items(3).Description = "No, never"
    End Sub

    Private Sub Question4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question4.Load
        Dim rgItems As RepositoryItemRadioGroup = Question4.RadioGroup1.Properties
        ' Values rise with the captions, 0 for "No, not at all" up to 3 for "Yes, very often".
        rgItems.Items(0).Description = "No, not at all"
        rgItems.Items(1).Description = "Hardly ever"
        rgItems.Items(2).Description = "Yes, sometimes"
        rgItems.Items(3).Description = "Yes, very often"
        rgItems.Items(0).Value = 0
        rgItems.Items(1).Value = 1
        rgItems.Items(2).Value = 2
        rgItems.Items(3).Value = 3
    End Sub

    Private Sub Question6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question6.Load
        ' Only the captions are set, so the choice values stay as EP_3210 already holds them.
        Dim rgItems As RepositoryItemRadioGroup = Question6.RadioGroup1.Properties
        rgItems.Items(0).Description = "Yes, most of the time I haven't been able to cope at all"
        rgItems.Items(1).Description = "Yes, sometimes I haven't been coping as well as usual"
        rgItems.Items(2).Description = "No, nost of the time I have coped well"
        rgItems.Items(3).Description = "No, I have been coping as well as ever"
    End Sub

    Private Sub Question7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question7.Load
        Dim rgItems As RepositoryItemRadioGroup = Question7.RadioGroup1.Properties
        rgItems.Items(0).Description = "Yes, most of the time"
        rgItems.Items(1).Description = "Yes, sometimes"
        rgItems.Items(2).Description = "Not very often"
        rgItems.Items(3).Description = "No, not at all"
    End Sub

    Private Sub Question8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question8.Load
        Dim rgItems As RepositoryItemRadioGroup = Question8.RadioGroup1.Properties
        rgItems.Items(0).Description = "Yes, most of the time"
        rgItems.Items(1).Description = "Yes, quite often"
        rgItems.Items(2).Description = "Not very often"
        rgItems.Items(3).Description = "No, not at all"
    End Sub

    Private Sub Question9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question9.Load
        Dim rgItems As RepositoryItemRadioGroup = Question9.RadioGroup1.Properties
        rgItems.Items(0).Description = "Yes, most of the time"
        rgItems.Items(1).Description = "Yes, quite often"
        rgItems.Items(2).Description = "Only occasionally"
        rgItems.Items(3).Description = "No, never"
    End Sub

    Private Sub Question10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Question10.Load
        Dim rgItems As RepositoryItemRadioGroup = Question10.RadioGroup1.Properties
        rgItems.Items(0).Description = "Yes, quite often"
        rgItems.Items(1).Description = "Sometimes"
        rgItems.Items(2).Description = "Hardly ever"
        rgItems.Items(3).Description = "Never"
    End Sub

#End Region
#Region "IPracticeControl Implementation"
    ''' <summary>
    ''' Stores the value for the interface; nothing in this class reads it.
    ''' </summary>
    Public Property ConsultationField As String Implements IPracticeControl.ConsultationField
        Get
            Return _ConsultationField
        End Get
        Set(ByVal value As String)
            _ConsultationField = value
        End Set
    End Property

    Public Property LayoutItemName As String Implements IPracticeControl.LayoutItemName
        Get
            Return _LayoutItemName
        End Get
        Set(ByVal value As String)
            _LayoutItemName = value
        End Set
    End Property

    ''' <summary>
    ''' LoadControl loads the control onto the PMR
    ''' </summary>
    ''' <param name="ClientLayoutControl">PMR Layout Control</param>
    ''' <remarks>
    ''' Adds the Control to the PMR
    ''' </remarks>
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl
        ' The item is added to HiddenItems before it takes this control, so it starts in the
        ' customization list rather than on the visible layout.
        Dim EdinburghLayoutItem As New DevExpress.XtraLayout.LayoutControlItem
        EdinburghLayoutItem.Name = "EdinburghLayoutItem"
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {EdinburghLayoutItem})
        EdinburghLayoutItem.Control = Me
        EdinburghLayoutItem.Text = "EdinburghLayoutItem"
        ' The caption is hidden, so only the questionnaire itself shows in the host layout.
        EdinburghLayoutItem.TextVisible = False
        EdinburghLayoutItem.CustomizationFormText = "EdinburghLayoutItem"
    End Sub

    ''' <summary>
    ''' LoadClient is not used
    ''' </summary>
    ''' <param name="ClientHistoryRow">Current Client</param>
    ''' <remarks>
    ''' Called when client is loaded
    ''' </remarks>
    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

    End Sub

    ''' <summary>
    ''' Loads Control with relevant Consultation
    ''' </summary>
    ''' <param name="ConsultationRow">Current Consultation</param>
    ''' <param name="ClientName">Current Client Name</param>
    ''' <remarks>
    ''' Called when consultation is chosen from history tree
    ''' </remarks>
    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        ' CText45 holds one slot per question, in question order, each slot followed by ';'. An
        ' empty slot means the question was not answered.
        Dim ScoreArray As String()
        Dim cntr As Integer
        _clientName = ClientName
        ' Handlers are removed first, because setting the answers below would otherwise fire the
        ' score handler and rewrite CText45 while it is still being read.
        RemoveHandlers()
        currentConsultationRow = ConsultationRow
        ' A row with no saved answers resets all ten questions to -1, the value that marks a
        ' question as unanswered.
        If currentConsultationRow.CText45 = String.Empty Then
            For cntr = 1 To 10
                ' Controls are found by the names "Question1" to "Question10", so those names must
                ' match the child controls of LayoutControl1.
                CType(Me.LayoutControl1.Controls("Question" & cntr), EP_3210).EditValue = -1
            Next
        Else
            ' The string ends with ';', so for example "2;;1;0;0;0;0;0;0;0;" splits into eleven
            ' parts. Only the first ten are read, and this needs at least ten parts. Here
            ' Question1 gets 2, Question2 gets -1 and Question3 gets 1.
            ScoreArray = currentConsultationRow.CText45.Split(";"c)
            For cntr = 1 To 10
                If ScoreArray(cntr - 1) = String.Empty Then
                    CType(Me.LayoutControl1.Controls("Question" & cntr), EP_3210).RadioGroup1.EditValue = -1
                Else
                    ' A slot that is not empty must parse as an Integer, or CType throws.
                    CType(Me.LayoutControl1.Controls("Question" & cntr), EP_3210).RadioGroup1.EditValue = CType(ScoreArray(cntr - 1), Integer)
                End If
            Next
        End If
        ' Handlers are reattached only after every answer is set, so later changes by the user are
        ' recorded.
        AddHandlers()

    End Sub
#End Region
#Region "Control Functionality "
    ''' <summary>
    ''' Removing a handler that is not attached does nothing in VB, so this is safe on the first
    ''' call, before AddHandlers has ever run.
    ''' </summary>
    Private Sub RemoveHandlers()
        RemoveHandler Question1.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question2.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question3.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question4.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question5.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question6.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question7.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question8.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question9.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler Question10.ScoreChanged, AddressOf RbDASS1_ScoreChanged
    End Sub

    ''' <summary>
    ''' Each question gets exactly one subscription, because LoadConsultation always calls
    ''' RemoveHandlers before this. Two subscriptions would run the rewrite twice for every change.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler Question1.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question2.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question3.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question4.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question5.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question6.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question7.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question8.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question9.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler Question10.ScoreChanged, AddressOf RbDASS1_ScoreChanged
    End Sub
    ''' <summary>
    ''' Updates score
    ''' </summary>
    ''' <remarks>
    ''' Fired when score changes and calculates new score
    ''' </remarks>
    Private Sub RbDASS1_ScoreChanged()
        Dim x As New System.Text.StringBuilder
        Dim cntr As Integer
        Dim tempValue As Integer
        Dim total As Integer
        total = 0
        For cntr = 1 To 10
            tempValue = CType(Me.LayoutControl1.Controls("Question" & cntr), EP_3210).EditValue
            ' An unanswered question (-1) adds nothing to the total and leaves an empty slot. For
            ' example, answers 2, unanswered, 1 and then seven zeros give "2;;1;0;0;0;0;0;0;0;"
            ' and a total of 3.
            If tempValue <> -1 Then
                total += tempValue
                x.Append(tempValue.ToString)
            Else
                x.Append("")
            End If
            ' The ';' is appended after every slot, including the last, which keeps ten slots in
            ' the layout that LoadConsultation expects.
            x.Append(";")
        Next
        ' BeginEdit and EndEdit wrap the write to CText45 as one edit on the row.
        currentConsultationRow.BeginEdit()
        currentConsultationRow.CText45 = x.ToString
        currentConsultationRow.EndEdit()

        lblScore.Text = "Score: " & total.ToString
    End Sub
#End Region
    ''' <summary>
    ''' Does nothing; answers reach the consultation row as they change, through the score handler.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save
    End Sub

    ''' <summary>
    ''' Stores the value for the interface; nothing in this class reads it.
    ''' </summary>
    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' InfoLabel is hidden before the preview is shown and restored after the preview call, so
        ' it is left out of the printed layout.
        If LayoutControl1.IsPrintingAvailable Then
            InfoLabel.HideToCustomization()
            LayoutControl1.ShowPrintPreview()
            InfoLabel.RestoreFromCustomization()
        Else
            ' When printing is not available, only a message box is shown and the layout is left
            ' unchanged.
            DevExpress.XtraEditors.XtraMessageBox.Show("Printing not available", "EPerinatal btnPrint_Click")
        End If
    End Sub
End Class
