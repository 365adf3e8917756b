' Implements a user control that hosts a 42-item questionnaire of rbDASS answer groups, three
' score editors and a history chart inside a host layout. LoadControl hides the raw consultation
' columns from the host's customization form and places this control there as a hidden layout
' item. LoadConsultation binds the score editors to the current consultation row and restores each
' answer group from a ';'-separated string, with the ScoreChanged handlers detached while it does
' so. LoadClient records the client and redraws the chart, which plots the three stored scores
' against appointment dates.
Imports vellaLix.MPBF
Imports DevExpress.XtraLayout

Partial Public Class DASS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    Friend WithEvents LayoutControlItem76 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem77 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem78 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem79 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem80 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem81 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem82 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem83 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem84 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem85 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem86 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem87 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' One of the 42 answer controls; LoadConsultation finds it by the name "RbDASS30", and
    ''' RemoveHandlers and AddHandlers wire its ScoreChanged event.
    ''' </summary>
    Friend WithEvents RbDASS30 As DORRATRO.rbDASS
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Bound to the CText38 column, which holds the ';'-separated answers that LoadConsultation
    ''' splits back into the 42 groups.
    ''' </summary>
    Friend WithEvents txtDASSScores As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem88 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' Cleared and refilled with three line series by LoadHistoryChart each time LoadClient runs.
    ''' </summary>
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents LayoutControlItem89 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnDASSInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem90 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem91 As DevExpress.XtraLayout.LayoutControlItem

#Region "Interface Implementation"

    ''' <summary>
    ''' Must run before the other interface calls, because it stores the host layout in hostLayout
    ''' and makes this control reachable from that layout.
    ''' </summary>
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl

        Dim H As Integer

        ' CNumeric61 to CNumeric63 and CText38 are the columns this control binds to, so they are
        ' removed from the host's customization list; FindByName must find each of these names in
        ' the host.
        For H = 61 To 63
            hostLayout.Items.FindByName("CNumeric" & H.ToString).ShowInCustomizationForm = False
        Next
        hostLayout.Items.FindByName("CText38").ShowInCustomizationForm = False

        ' The item goes into HiddenItems, so it starts hidden and is offered in the host's
        ' customization form, from which the user can place this control.
        Dim DASSLayoutItem As New LayoutControlItem
        With DASSLayoutItem
            .Name = "DASSLayoutItem"
        End With
        hostLayout.HiddenItems.AddRange(New BaseLayoutItem() {DASSLayoutItem})
        DASSLayoutItem.Control = Me
        DASSLayoutItem.Text = "DASSLayoutItem"
        DASSLayoutItem.TextVisible = False
        DASSLayoutItem.CustomizationFormText = "DASSLayoutItem"
    End Sub

    ''' <summary>
    ''' The setter stores the value and also pushes it into txtAnxietyScore, the editor
    ''' LoadConsultation binds to CNumeric62.
    ''' </summary>
    Public Property Anxiety() As Integer
        Get
            Return _anxiety
        End Get
        Set(ByVal value As Integer)
            _anxiety = value
            txtAnxietyScore.EditValue = _anxiety
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the value and also pushes it into txtDepressionScore, the editor
    ''' LoadConsultation binds to CNumeric61.
    ''' </summary>
    Public Property Depression() As Integer
        Get
            Return _depression
        End Get
        Set(ByVal value As Integer)
            _depression = value
            txtDepressionScore.EditValue = _depression
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the value and also pushes it into txtStressScore, the editor
    ''' LoadConsultation binds to CNumeric63.
    ''' </summary>
    Public Property Stress() As Integer
        Get
            Return _stress
        End Get
        Set(ByVal value As Integer)
            _stress = value
            txtStressScore.EditValue = _stress
        End Set
    End Property

    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _clientName = ClientName
        ' The appointment date is looked up from the row's AppointmentGUID and kept with the
        ' client name for other members of the class.
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)
        ' Handlers come off before the row changes and go back on only at the end, so no
        ' ScoreChanged raised while the answers are restored reaches RbDASS1_ScoreChanged.
        RemoveHandlers()
        Me.consultationRow = ConsultationRow
        ' Only the first binding of each editor is removed; with one binding per editor, as this
        ' method creates, the count is then zero and the rebind below runs.
        If txtDASSScores.DataBindings.Count > 0 Then
            txtDASSScores.DataBindings.RemoveAt(0)
        End If
        If (CType(txtDepressionScore, DevExpress.XtraEditors.TextEdit)).DataBindings.Count > 0 Then
            CType(txtDepressionScore, DevExpress.XtraEditors.TextEdit).DataBindings.RemoveAt(0)
        End If
        If (CType(txtAnxietyScore, DevExpress.XtraEditors.TextEdit)).DataBindings.Count > 0 Then
            CType(txtAnxietyScore, DevExpress.XtraEditors.TextEdit).DataBindings.RemoveAt(0)
        End If
        If (CType(txtStressScore, DevExpress.XtraEditors.TextEdit)).DataBindings.Count > 0 Then
            CType(txtStressScore, DevExpress.XtraEditors.TextEdit).DataBindings.RemoveAt(0)
        End If

        If txtDASSScores.DataBindings.Count = 0 Then
            ' Formatting is off, so EditValue reads and writes the column value as it is. Each
            ' editor is rebound on every call, so it always follows the row passed in most
            ' recently.
            Dim bindingItem As New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CText38", False)
            txtDASSScores.DataBindings.Add(bindingItem)
        End If
        If (CType(txtDepressionScore, DevExpress.XtraEditors.TextEdit)).DataBindings.Count = 0 Then
            Dim bindingItem As New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CNumeric61", False)
            CType(txtDepressionScore, DevExpress.XtraEditors.TextEdit).DataBindings.Add(bindingItem)
        End If
        If (CType(txtAnxietyScore, DevExpress.XtraEditors.TextEdit)).DataBindings.Count = 0 Then
            Dim bindingItem As New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CNumeric62", False)
            CType(txtAnxietyScore, DevExpress.XtraEditors.TextEdit).DataBindings.Add(bindingItem)
        End If
        If (CType(txtStressScore, DevExpress.XtraEditors.TextEdit)).DataBindings.Count = 0 Then
            Dim bindingItem As New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CNumeric63", False)
            CType(txtStressScore, DevExpress.XtraEditors.TextEdit).DataBindings.Add(bindingItem)
        End If

        Dim i As Integer
        ' An empty answer string clears all 42 groups, which is the state of a consultation with
        ' nothing answered yet.
        If Me.consultationRow.CText38 = String.Empty Then
            For i = 1 To 42
                CType(CType(Me.LayoutControl1.Controls("RbDASS" & i.ToString), rbDASS).RadioGroup1, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
            Next
        Else
            ' Entry i-1 belongs to group RbDASS i. For example "3;;1" sets RbDASS1 to 3, clears
            ' RbDASS2 and sets RbDASS3 to 1; the string is read at 42 positions, and each
            ' non-empty entry must convert with CInt.
            Dim s() As String = Me.consultationRow.CText38.Split(";"c)
            For i = 1 To 42
                If s(i - 1) = String.Empty Then
                    CType(CType(Me.LayoutControl1.Controls("RbDASS" & i.ToString), rbDASS).RadioGroup1, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
                Else
                    CType(CType(Me.LayoutControl1.Controls("RbDASS" & i.ToString), rbDASS).RadioGroup1, DevExpress.XtraEditors.BaseEdit).EditValue = CInt(s(i - 1))
                End If
            Next
        End If
        ' Subscribing again after RemoveHandlers keeps one subscription per control even when
        ' LoadConsultation runs many times.
        AddHandlers()
    End Sub

    ''' <summary>
    ''' RemoveHandler on a delegate that is not subscribed does nothing in VB, so this is harmless
    ''' on the first call, before AddHandlers has ever run.
    ''' </summary>
    Private Sub RemoveHandlers()
        RemoveHandler RbDASS1.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS2.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS3.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS4.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS5.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS6.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS7.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS8.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS9.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS10.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS11.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS12.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS13.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS14.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS15.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS16.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS17.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS18.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS19.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS20.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS21.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS22.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS23.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS24.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS25.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS26.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS27.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS28.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS29.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS30.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS31.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS32.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS33.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS34.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS35.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS36.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS37.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS38.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS39.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS40.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS41.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        RemoveHandler RbDASS42.ScoreChanged, AddressOf RbDASS1_ScoreChanged
    End Sub

    ''' <summary>
    ''' All 42 controls share the single handler RbDASS1_ScoreChanged, so any answer change goes
    ''' through one routine.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler RbDASS1.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS2.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS3.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS4.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS5.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS6.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS7.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS8.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS9.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS10.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS11.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS12.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS13.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS14.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS15.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS16.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS17.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS18.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS19.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS20.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS21.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS22.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS23.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS24.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS25.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS26.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS27.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS28.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS29.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS30.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS31.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS32.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS33.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS34.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS35.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS36.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS37.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS38.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS39.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS40.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS41.ScoreChanged, AddressOf RbDASS1_ScoreChanged
        AddHandler RbDASS42.ScoreChanged, AddressOf RbDASS1_ScoreChanged
    End Sub

    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient
        ' The client GUID is stored before LoadHistoryChart runs, because that method fills its
        ' data by this value.
        _clientGUID = ClientHistoryRow.ClientGUID
        LoadHistoryChart()
    End Sub

    Private Sub LoadHistoryChart()
        ' A fresh dataset is filled on each call, so the chart never mixes rows from a client
        ' shown earlier.
        Dim data As New dpDASSDataSet
        Dim da As IdpDASSDataAdapter = DataAdapterFactory.GetdpDASSDataAdapter
        da.Fill(data, _clientGUID)

        ' Called before any series is bound, so the chart sees the data only after this step.
        RemoveEmptyAppointments(data)

        Dim i As Integer
        ' Each pass removes index 0, and the loop runs Count times, which empties the collection.
        ' With 3 series, i takes 2, 1 and 0 and three first-series removals follow.
        For i = ChartControl1.Series.Count - 1 To 0 Step -1
            ChartControl1.Series.RemoveAt(0)
        Next

        'Depression
        Dim SeriesDepression As New DevExpress.XtraCharts.Series("Depression", DevExpress.XtraCharts.ViewType.Line)
        ChartControl1.Series.Add(SeriesDepression)
        ' All three series read the same Consultation table; they differ only in the value column,
        ' and these are the same columns LoadConsultation binds to the score editors.
        SeriesDepression.DataSource = data.Consultation
        ' AppointmentDate is placed on a date-time axis, so points are spaced by the real time
        ' between appointments rather than by row order.
        SeriesDepression.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        SeriesDepression.ArgumentDataMember = "AppointmentDate"
        SeriesDepression.ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
        SeriesDepression.ValueDataMembers.AddRange(New String() {"CNumeric61"})
        ' The DirectCast holds because the series was created with ViewType.Line; markers show
        ' each appointment as its own point.
        DirectCast(SeriesDepression.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True

        'Anxiety
        Dim SeriesAnxiety As New DevExpress.XtraCharts.Series("Anxiety", DevExpress.XtraCharts.ViewType.Line)
        ChartControl1.Series.Add(SeriesAnxiety)
        SeriesAnxiety.DataSource = data.Consultation
        SeriesAnxiety.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        SeriesAnxiety.ArgumentDataMember = "AppointmentDate"
        SeriesAnxiety.ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
        ' CNumeric62 is the column LoadConsultation binds to txtAnxietyScore.
        SeriesAnxiety.ValueDataMembers.AddRange(New String() {"CNumeric62"})
        DirectCast(SeriesAnxiety.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True

        'Stress
        Dim SeriesStress As New DevExpress.XtraCharts.Series("Stress", DevExpress.XtraCharts.ViewType.Line)
        ChartControl1.Series.Add(SeriesStress)
        SeriesStress.DataSource = data.Consultation
        SeriesStress.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        SeriesStress.ArgumentDataMember = "AppointmentDate"
        SeriesStress.ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
        ' CNumeric63 is the column LoadConsultation binds to txtStressScore.
        SeriesStress.ValueDataMembers.AddRange(New String() {"CNumeric63"})
        DirectCast(SeriesStress.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
    End Sub


#End Region

End Class
