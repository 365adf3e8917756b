''' <summary>
''' K10 (Kessler psychological distress scale): ten rbK10 answers scored 1 ("none of the time") to 5
''' ("all of the time"). The answers are kept in CText63 (Knee's ";" format) and their total, 10 to
''' 50 once all are answered, in CNumeric64.
''' </summary>
Public Class K10
    Inherits FieldPanel

    Private ReadOnly _total As DevExpress.XtraEditors.LabelControl

    Public Sub New()
        MyBase.New("K10", "K10LayoutItem", "CText63", "CNumeric64")
        AddLabel("In the past 4 weeks, about how often did you feel ...")
        For Each question In {"tired out for no good reason?", "nervous?", "so nervous that nothing could calm you down?",
                              "hopeless?", "restless or fidgety?", "so restless you could not sit still?", "depressed?",
                              "that everything was an effort?", "so sad that nothing could cheer you up?", "worthless?"}
            AddLabel(question)
            Dim answer As New rbK10
            AddHandler answer.ScoreChanged, AddressOf ValuesChanged
            AddItem(0, New PanelItem With {.Control = answer, .GetValues = Function() {CInt(If(answer.rgrpK10.EditValue, 0))},
                                           .SetValues = Sub(v) answer.rgrpK10.EditValue = If(v(0) = 0, Nothing, CObj(CDec(v(0))))})
        Next
        _total = AddLabel("", True)
    End Sub

    Public ReadOnly Property Score As Integer
        Get
            Return Groups(0).Sum(Function(item) item.GetValues()(0))
        End Get
    End Property

    Public Overrides Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String)
        MyBase.LoadConsultation(ConsultationRow, ClientName)
        _total.Text = "K10 score: " & Score
    End Sub

    Protected Overrides Sub Recorded()
        ' Fields(1) holds the total, not answers: it is written over the answers' format here.
        _consultationRow.Item(Fields(1)) = Score
        _total.Text = "K10 score: " & Score
    End Sub
End Class

''' <summary>
''' DASS-21: 21 rbDASS21 answers, each already doubled (0, 2, 4 or 6) so that the subscale totals
''' compare with DASS-42's. The totals go to DASS's own fields (depression CNumeric61, anxiety
''' CNumeric62, stress CNumeric63), so DASS's history chart shows both forms; the answers go to CText64.
''' </summary>
Public Class DASS21
    Inherits FieldPanel

    ' Subscale of questions 1 to 21.
    Private Const Subscales As String = "SADADSASADSSDSADDSAAD"
    Private ReadOnly _totals As DevExpress.XtraEditors.LabelControl

    Public Sub New()
        MyBase.New("DASS-21", "DASS21LayoutItem", "CText64", "CNumeric61", "CNumeric62", "CNumeric63")
        For i = 1 To 21
            AddLabel("Question " & i)
            Dim answer As New rbDASS21 With {.Tag = Subscales(i - 1).ToString}
            AddHandler answer.ScoreChanged, AddressOf ValuesChanged
            AddItem(0, New PanelItem With {.Control = answer, .GetValues = Function() {CInt(If(answer.RadioGroup1.EditValue, 0))},
                                           .SetValues = Sub(v) answer.RadioGroup1.EditValue = v(0)})
        Next
        _totals = AddLabel("", True)
    End Sub

    Public Function SubscaleScore(ByVal subscale As Char) As Integer
        Dim total = 0
        For i = 0 To Groups(0).Count - 1
            If Subscales(i) = subscale Then total += Groups(0)(i).GetValues()(0)
        Next
        Return total
    End Function

    Public Overrides Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String)
        MyBase.LoadConsultation(ConsultationRow, ClientName)
        ShowTotals()
    End Sub

    Private Sub ShowTotals()
        _totals.Text = String.Format("Depression {0}, Anxiety {1}, Stress {2}", SubscaleScore("D"c), SubscaleScore("A"c), SubscaleScore("S"c))
    End Sub

    Protected Overrides Sub Recorded()
        _consultationRow.Item(Fields(1)) = SubscaleScore("D"c)
        _consultationRow.Item(Fields(2)) = SubscaleScore("A"c)
        _consultationRow.Item(Fields(3)) = SubscaleScore("S"c)
        ShowTotals()
    End Sub
End Class

''' <summary>
''' The oral examination findings that sit beside Oral_Pathology: one Oral_* picker per finding; the
''' pickers raise no change event, so their codes are written to CText65 on Save.
''' </summary>
Public Class Oral_Examination
    Inherits FieldPanel

    Public Sub New()
        MyBase.New("Oral Examination", "OralExaminationLayoutItem", "CText65")
        Add("Angulation", New Oral_Angulation)
        Add("Available space", New Oral_AvailableSpace)
        Add("Caries on 7", New Oral_CariesOn7)
        Add("Height", New Oral_Height)
        Add("Inferior alveolar nerve", New Oral_InferiorAlveolarNerve)
        Add("Joints and muscles", New Oral_JointsAndMuscles1)
        Add("", New Oral_JointsAndMuscles2)
        Add("", New Oral_JointsAndMuscles3)
        Add("Maxillary sinus", New Oral_MaxSinus)
        Add("Root shape", New Oral_Rootshape)
        Add("Type of impaction", New Oral_TypeImpaction)
    End Sub

    Private Sub Add(ByVal caption As String, ByVal picker As Object)
        If caption <> "" Then AddLabel(caption)
        AddItem(0, New PanelItem With {.Control = CType(picker, Control), .GetValues = Function() {CInt(picker.EditValue)},
                                       .SetValues = Sub(v) picker.EditValue = v(0)})
    End Sub

    Public Overrides Sub Save()
        ValuesChanged()
    End Sub
End Class
