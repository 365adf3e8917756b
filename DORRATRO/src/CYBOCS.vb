' Shows a ten-item score form as DevExpress radio groups, keeps it in step with one consultation
' row, and charts the client's past totals against labelled threshold lines. LoadControl places
' the control as a hidden item in the host layout. LoadConsultation binds two editors to the row
' and fills the radio groups from the semicolon-separated text in CText46. It detaches the score
' handlers while doing so. Each later change runs rbCYBOCS1_ScoreChanged, which recomputes the
' sums and writes both the text and the total (CNumeric67) back to the row. LoadClient and the
' refresh button rebuild the history chart from a database query through GetDataTable.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports System.Text
Imports System.IO
Imports DevExpress.XtraCharts

Public Class CYBOCS
    Implements IPracticeControl
#Region " Windows Form Designer generated code "

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Only groups 5 and 10 get these captions, covering indexes 0 to 4, so each of them offers
        ' five choices.
        With rbCYBOCS5.RadioGroup1.Properties
            .Items(0).Description = "0 - Complete Control"
            .Items(1).Description = "1 - Much Control"
            .Items(2).Description = "2 - Moderate Control"
            .Items(3).Description = "3 - Little Control"
            .Items(4).Description = "4 - No Control"
        End With

        With rbCYBOCS10.RadioGroup1.Properties
            .Items(0).Description = "0 - Complete Control"
            .Items(1).Description = "1 - Much Control"
            .Items(2).Description = "2 - Moderate Control"
            .Items(3).Description = "3 - Little Control"
            .Items(4).Description = "4 - No Control"
        End With

        ' Five dashed horizontal lines at Y values 7, 15, 23, 31 and 40 mark the labelled bands
        ' behind the plotted totals. If every item scores 0 to 4, as groups 5 and 10 do, ten items
        ' top out at 40, where the last line sits.
        Dim d As XYDiagram = CType(ChartControl1.Diagram, XYDiagram)
        Dim constLine As ConstantLine = New ConstantLine("Constant Line 1")
        d.AxisY.ConstantLines.Add(constLine)
        constLine.AxisValue = 7
        constLine.Visible = True
        constLine.ShowInLegend = False
        constLine.ShowBehind = True
        constLine.Title.Visible = True
        constLine.Title.Text = "Subclinical"
        constLine.Title.TextColor = Color.RosyBrown
        constLine.Title.Antialiasing = False
        constLine.Title.Font = New Font("Tahoma", 10, FontStyle.Bold)
        constLine.Title.ShowBelowLine = True
        constLine.Title.Alignment = ConstantLineTitleAlignment.Far
        constLine.Color = Color.RosyBrown
        constLine.LineStyle.DashStyle = DashStyle.Dash
        constLine.LineStyle.Thickness = 1

        Dim constLine1 As ConstantLine = New ConstantLine("Constant Line 2")
        d.AxisY.ConstantLines.Add(constLine1)
        constLine1.AxisValue = 15
        constLine1.Visible = True
        constLine1.ShowInLegend = False
        constLine1.ShowBehind = True
        constLine1.Title.Visible = True
        constLine1.Title.Text = "Mild"
        constLine1.Title.TextColor = Color.DarkViolet
        constLine1.Title.Antialiasing = False
        constLine1.Title.Font = New Font("Tahoma", 10, FontStyle.Bold)
        constLine1.Title.ShowBelowLine = True
        constLine1.Title.Alignment = ConstantLineTitleAlignment.Far
        constLine1.Color = Color.DarkViolet
        constLine1.LineStyle.DashStyle = DashStyle.Dash
        constLine1.LineStyle.Thickness = 1

        Dim constLine2 As ConstantLine = New ConstantLine("Constant Line 3")
        d.AxisY.ConstantLines.Add(constLine2)
        constLine2.AxisValue = 23
        constLine2.Visible = True
        constLine2.ShowInLegend = False
        constLine2.ShowBehind = True
        constLine2.Title.Visible = True
        constLine2.Title.Text = "Moderate"
        constLine2.Title.TextColor = Color.DeepPink
        constLine2.Title.Antialiasing = False
        constLine2.Title.Font = New Font("Tahoma", 10, FontStyle.Bold)
        constLine2.Title.ShowBelowLine = True
        constLine2.Title.Alignment = ConstantLineTitleAlignment.Far
        constLine2.Color = Color.DeepPink
        constLine2.LineStyle.DashStyle = DashStyle.Dash
        constLine2.LineStyle.Thickness = 1

        Dim constLine3 As ConstantLine = New ConstantLine("Constant Line 4")
        d.AxisY.ConstantLines.Add(constLine3)
        constLine3.AxisValue = 31
        constLine3.Visible = True
        constLine3.ShowInLegend = False
        constLine3.ShowBehind = True
        constLine3.Title.Visible = True
        constLine3.Title.Text = "Severe"
        constLine3.Title.TextColor = Color.DarkSeaGreen
        constLine3.Title.Antialiasing = False
        constLine3.Title.Font = New Font("Tahoma", 10, FontStyle.Bold)
        constLine3.Title.ShowBelowLine = True
        constLine3.Title.Alignment = ConstantLineTitleAlignment.Far
        constLine3.Color = Color.DarkSeaGreen
        constLine3.LineStyle.DashStyle = DashStyle.Dash
        constLine3.LineStyle.Thickness = 1

        ' Last band line, at the highest value a ten-item total can reach when each item is at
        ' most 4.
        Dim constLine4 As ConstantLine = New ConstantLine("Constant Line 5")
        d.AxisY.ConstantLines.Add(constLine4)
        constLine4.AxisValue = 40
        constLine4.Visible = True
        constLine4.ShowInLegend = False
        constLine4.ShowBehind = True
        constLine4.Title.Visible = True
        constLine4.Title.Text = "Extreme"
        constLine4.Title.TextColor = Color.YellowGreen
        constLine4.Title.Antialiasing = False
        constLine4.Title.Font = New Font("Tahoma", 10, FontStyle.Bold)
        constLine4.Title.ShowBelowLine = True
        constLine4.Title.Alignment = ConstantLineTitleAlignment.Far
        constLine4.Color = Color.YellowGreen
        constLine4.LineStyle.DashStyle = DashStyle.Dash
        constLine4.LineStyle.Thickness = 1
    End Sub

#End Region
#Region " Declarations"
    ''' <summary>
    ''' Host layout passed to LoadControl; kept so the control can register itself there.
    ''' </summary>
    Dim hostLayout As LayoutControl
    Private _clientName As String

    Private _clientGUID As Guid
    ''' <summary>
    ''' Stays DateTime.MinValue until LoadConsultation sets it; btnPrint_Click tests for that value
    ''' to choose its header.
    ''' </summary>
    Private _appointmentDate As DateTime
    ''' <summary>
    ''' Running sums of items 1 to 5 (_obsession), items 6 to 10 (_compulsion) and all ten (_total),
    ''' rebuilt by LoadConsultation and rbCYBOCS1_ScoreChanged.
    ''' </summary>
    Dim _obsession As Integer
    Dim _compulsion As Integer
    Dim _total As Integer
    Public Property Obsession() As Integer
        Get
            Return _obsession
        End Get
        Set(ByVal value As Integer)
            _obsession = value
        End Set
    End Property
    Public Property Compulsion() As Integer
        Get
            Return _compulsion
        End Get
        Set(ByVal value As Integer)
            _compulsion = value
        End Set
    End Property
    ''' <summary>
    ''' Only this setter pushes the value to txtTotalScore; rbCYBOCS1_ScoreChanged writes _total
    ''' directly and refreshes the editor through its binding instead.
    ''' </summary>
    Public Property Total() As Integer
        Get
            Return _total
        End Get
        Set(ByVal value As Integer)
            _total = value
            txtTotalScore.EditValue = _total
        End Set
    End Property

    ''' <summary>
    ''' Row that every score change edits; LoadConsultation must run before any ScoreChanged event,
    ''' or this is Nothing.
    ''' </summary>
    Private _consultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow

#End Region

#Region " Layout Load - LoadControl / LoadPanel "
    Public Sub LoadControl(ByVal ClientLayoutControl As LayoutControl) Implements IPracticeControl.LoadControl
        '------------------------------------------------------------------------------------------------------------
        ' Called from the Main Form after the PracticePanel Control is loaded in the Main form Layout.
        '------------------------------------------------------------------------------------------------------------
        ' Header Layout controls
        '------------------------------------------------------------------------------------------------------------

        hostLayout = ClientLayoutControl
        With hostLayout.Items
            ' Keeps the raw CText46 field out of the host's customization form, since this control
            ' edits it.
            .FindByName("CText46").ShowInCustomizationForm = False
        End With
        Dim item As New LayoutControlItem
        item.Name = "CYBOCSLayoutItem"
        ' The item goes into HiddenItems rather than the visible layout, so it is placed only when
        ' the user or host moves it into view.
        hostLayout.HiddenItems.AddRange(New BaseLayoutItem() {item})
        item.Control = Me
        item.Text = "CYBOCSLayoutItem"
        item.TextVisible = False
        item.CustomizationFormText = "CYBOCSLayoutItem"
    End Sub
#End Region

#Region "Layout Load - LoadConsultation / LoadClient"

    ''' <summary>
    ''' Rebinds to a new row and rebuilds the radio groups from its stored text. Handlers are
    ''' detached first so that setting each group's EditValue does not fire ScoreChanged and rewrite
    ''' the row being loaded.
    ''' </summary>
    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)
        RemoveHandlers()
        _consultationRow = ConsultationRow
        ' Drops any binding to the previous row before adding one to the new row, so each editor
        ' holds at most one binding.
        If txtCYBOCSScores.DataBindings.Count > 0 Then
            txtCYBOCSScores.DataBindings.RemoveAt(0)
        End If
        If txtTotalScore.DataBindings.Count > 0 Then
            txtTotalScore.DataBindings.RemoveAt(0)
        End If

        If txtCYBOCSScores.DataBindings.Count = 0 Then
            txtCYBOCSScores.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CText46", False))
        End If
        If txtTotalScore.DataBindings.Count = 0 Then
            txtTotalScore.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CNumeric67", False))
        End If

        ' Sums restart at zero because they are added to per item below.
        _compulsion = 0
        _obsession = 0
        ' No stored scores: every group is cleared, and the sums stay 0.
        If _consultationRow.CText46 = String.Empty Then
            For i As Integer = 1 To 10
                Dim rb As rbYBOCS = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS)
                rb.RadioGroup1.EditValue = Nothing
            Next
        Else
            ' For example, "2;3;;1;0;4;4;4;4;4;" splits into 11 parts, the last one empty. Items 1
            ' to 5 give obsession 2+3+1+0 = 6 and leave group 3 unanswered; items 6 to 10 give
            ' compulsion 20.
            Dim CYBOCSScores() As String = _consultationRow.CText46.Split(";"c)
            For i As Integer = 1 To 5
                If CYBOCSScores(i - 1) = String.Empty Then
                    Dim rb As rbYBOCS = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS)
                    rb.RadioGroup1.EditValue = Nothing
                Else
                    _obsession += CType(CYBOCSScores(i - 1), Integer)
                    Dim rb As rbYBOCS = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS)
                    rb.RadioGroup1.EditValue = CType(CYBOCSScores(i - 1), Integer)
                End If
            Next
            ' Items 6 to 10 feed the compulsion sum in the same way.
            For i As Integer = 6 To 10
                If CYBOCSScores(i - 1) = String.Empty Then
                    Dim rb As rbYBOCS = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS)
                    rb.RadioGroup1.EditValue = Nothing
                Else
                    _compulsion += CType(CYBOCSScores(i - 1), Integer)
                    Dim rb As rbYBOCS = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS)
                    rb.RadioGroup1.EditValue = CType(CYBOCSScores(i - 1), Integer)
                End If
            Next
        End If
        ' The total editor is not set here; it shows CNumeric67 through its binding.
        txtObsession.Value = _obsession
        txtCompulsion.Value = _compulsion

        ' Handlers return only after all groups hold the loaded values.
        AddHandlers()
    End Sub
    ''' <summary>
    ''' All ten groups share one handler, since it always rescans every group rather than using the
    ''' sender.
    ''' </summary>
    Private Sub RemoveHandlers()

        RemoveHandler rbCYBOCS1.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS2.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS3.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS4.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS5.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS6.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS7.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS8.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS9.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        RemoveHandler rbCYBOCS10.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged


    End Sub
    ''' <summary>
    ''' Must stay paired with RemoveHandlers; adding twice without removing would run the
    ''' recalculation twice per change.
    ''' </summary>
    Private Sub AddHandlers()

        AddHandler rbCYBOCS1.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS2.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS3.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS4.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS5.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS6.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS7.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS8.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS9.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged
        AddHandler rbCYBOCS10.ScoreChanged, AddressOf rbCYBOCS1_ScoreChanged


    End Sub
    ''' <summary>
    ''' Remembers the client so the refresh button can rerun the same query, then draws the chart.
    ''' </summary>
    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

        _clientGUID = ClientHistoryRow.ClientGUID
        LoadHistoryChart()
    End Sub
    ''' <summary>
    ''' Plots one point per appointment, with AppointmentDate as the argument and the stored total
    ''' CNumeric67 as the value.
    ''' </summary>
    Private Sub LoadHistoryChart()
        ' GetDataTable returns Nothing when the query yields no rows, and the chart is then
        ' left empty.
        Dim dt As DataTable = GetDataTable( _
            String.Format("SELECT Appointments.ClientGUID, Appointments.AppointmentDate, Consultation.CNumeric67 FROM Appointments INNER JOIN " & _
            "Consultation ON Appointments.AppointmentGUID = Consultation.AppointmentGUID WHERE Appointments.ClientGUID = '{0}'", _clientGUID))

        '' Remove Current Series
        For i As Integer = ChartControl1.Series.Count - 1 To 0 Step -1
            ' Removing from the end keeps the lower indexes valid while the collection shrinks.
            ChartControl1.Series.RemoveAt(i)
        Next

        If IsNothing(dt) Then Return

        ' Rows with no nonzero total are dropped, so unscored appointments do not plot as zero.
        RemoveEmptyAppointments(dt)

        Dim scoreSeries As Series = New Series("Scores", ViewType.Line)

        ChartControl1.Series.Add(scoreSeries)

        ChartControl1.Legend.Visible = True

        scoreSeries.DataSource = dt

        ' DateTime arguments space the points by actual date rather than evenly.
        scoreSeries.ArgumentScaleType = ScaleType.DateTime
        scoreSeries.ArgumentDataMember = "AppointmentDate"
        scoreSeries.ValueScaleType = ScaleType.Numerical
        scoreSeries.ValueDataMembers.AddRange(New String() {"CNumeric67"})

        ' Formating
        Dim view As LineSeriesView = TryCast(scoreSeries.View, LineSeriesView)
        view.MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
    End Sub
    ''' <summary>
    ''' Turns zero values in every CNumeric column into DBNull, then deletes rows that have no
    ''' nonzero CNumeric67. Rows from GetDataTable are in the Added state, so Delete removes them
    ''' from the collection at once.
    ''' </summary>
    Private Sub RemoveEmptyAppointments(ByVal dt As DataTable)
        Dim cnt As Integer
        Dim theRow As DataRow
        Dim theCol As DataColumn

        cnt = dt.Rows.Count
        ' Counting backwards.  As rows are removed from the table
        ' the length of the table is reduced.    The index of the rows
        ' untouched all remain the same though so count backwards
        ' because if not it will throw an index exception
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            theRow = dt.Rows(i)
            ' clear out any zero numerics first, then remove the row
            ' if there are no Numeric values (the first row is kept)
            For Each theCol In dt.Columns
                ' For example, a row with CNumeric67 = 0 becomes DBNull here, and HasNumericValues
                ' then returns False for it.
                If theCol.ColumnName.StartsWith("CNumeric") Then
                    If Not IsDBNull(theRow(theCol.ColumnName)) Then
                        If CType(theRow(theCol.ColumnName), Integer) = 0 Then
                            theRow(theCol.ColumnName) = DBNull.Value
                        End If
                    End If
                End If
            Next
            ' Row 0 is never deleted, so a table with rows keeps at least one.
            If i > 0 AndAlso Not HasNumericValues(dt, theRow) Then
                theRow.Delete()
            End If
        Next

        ' Commits the zero-to-null edits on the remaining rows.
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Returns True only when CNumeric67 holds a nonzero value; other CNumeric columns are not
    ''' consulted, whatever the loop visits.
    ''' </summary>
    Private Function HasNumericValues(ByVal dt As DataTable, ByVal theRow As DataRow) As Boolean

        For Each theCol As DataColumn In dt.Columns
            If theCol.ColumnName.StartsWith("CNumeric67") And Not theRow("CNumeric67") Is DBNull.Value Then
                If CType(theRow(theCol.ColumnName), Integer) <> 0 Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function
#End Region

    ''' <summary>
    ''' Recomputes all three sums from the ten groups and rebuilds the stored text, one entry per
    ''' item, each followed by ";". The row is changed directly between BeginEdit and EndEdit.
    ''' </summary>
    Private Sub rbCYBOCS1_ScoreChanged()
        _total = 0
        _obsession = 0
        _compulsion = 0
        Dim sb As New StringBuilder
        Dim score As Integer
        Dim oldString As String
        For i As Integer = 1 To 5
            ' An unanswered item converts to 0 here, so it adds nothing and is written as an empty
            ' entry in the score string.
            score = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS).RadioGroup1.EditValue
            _total += score
            _obsession += score
            ' For example, answers 2, 3, none, 1, 0 and then 4 five times give
            ' "2;3;;1;0;4;4;4;4;4;", the format LoadConsultation splits, with total 26.
            If DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS).RadioGroup1.EditValue IsNot Nothing Then sb.Append(score.ToString())
            sb.Append(";")
        Next
        For i As Integer = 6 To 10
            score = DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS).RadioGroup1.EditValue
            _total += score
            _compulsion += score
            If DirectCast(LayoutControl1.Controls("rbCYBOCS" & i.ToString), rbYBOCS).RadioGroup1.EditValue IsNot Nothing Then sb.Append(score.ToString())
            sb.Append(";")
        Next

        _consultationRow.BeginEdit()

        ' Ten semicolons alone means no item is answered, and the field is then set to Nothing
        ' instead of the separators.
        oldString = ";;;;;;;;;;"
        If sb.ToString = oldString Then
            _consultationRow.CText46 = Nothing
        Else
            _consultationRow.CText46 = sb.ToString
        End If

        ' Both branches store _total; when nothing is answered it is 0.
        If _total = 0 Then
            _consultationRow.CNumeric67 = 0
        Else
            _consultationRow.CNumeric67 = _total
        End If
        txtObsession.Value = _obsession
        txtCompulsion.Value = _compulsion
        ' The row was changed in code rather than through the editors, so ReadValue pulls the new
        ' row values into the bound editors.
        If txtCYBOCSScores.DataBindings.Count > 0 Then
            txtCYBOCSScores.DataBindings.Item(0).ReadValue()
        End If
        If txtTotalScore.DataBindings.Count > 0 Then
            txtTotalScore.DataBindings.Item(0).ReadValue()
        End If
        _consultationRow.EndEdit()
    End Sub

    ''' <summary>
    ''' Previews the form layout with the print and refresh buttons hidden. Their earlier visibility
    ''' is restored in Finally, so a failure shown in the message box does not leave them hidden.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim layoutPrintVisibility As DevExpress.XtraLayout.Utils.LayoutVisibility = Me.btnPrintLayoutItem.Visibility
        Dim layoutRefreshVisibility As DevExpress.XtraLayout.Utils.LayoutVisibility = Me.btnRefreshLayoutItem.Visibility
        Dim pcb As ControlBasePrinting
        Try
            Me.btnPrintLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.btnRefreshLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            pcb = New ControlBasePrinting(Me.LayoutControl1)
            ' With no appointment loaded the header has no client or date, only a history title.
            If DateTime.MinValue.Equals(_appointmentDate) Then
                pcb.PrintHeader = "CY-BOCS History"
            Else
                pcb.PrintHeader = "CY-BOCS " & _clientName & " - " & _appointmentDate.ToShortDateString
            End If
            pcb.PrintPreview()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "CYBOCS btnPrint_click")
        Finally
            Me.btnPrintLayoutItem.Visibility = layoutPrintVisibility
            Me.btnRefreshLayoutItem.Visibility = layoutRefreshVisibility
        End Try

    End Sub
    ''' <summary>
    ''' Clearing and restoring the selected tab page makes the tab group re-apply its selection,
    ''' leaving the same page shown after the enabled state changes.
    ''' </summary>
    Private Sub LayoutControl1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LayoutControl1.EnabledChanged
        Dim currentTab As LayoutGroup = Me.TabbedControlGroup1.SelectedTabPage
        Me.TabbedControlGroup1.SelectedTabPage = Nothing
        Me.TabbedControlGroup1.SelectedTabPage = currentTab
    End Sub
    Private _consultationField As String
    ''' <summary>
    ''' Plain stored values required by IPracticeControl; nothing in this class reads them.
    ''' </summary>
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

    Private _title As String
    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property

    ''' <summary>
    ''' Reruns the query for the client last passed to LoadClient.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadHistoryChart()
    End Sub

    Public Sub Save() Implements IPracticeControl.Save

    End Sub

    ''' <summary>
    ''' Runs the query and copies every result row into a new table named "Table1". Returns Nothing
    ''' when the query yields no rows, because the table is created on the first row read. The
    ''' connection is closed in Finally on both success and failure.
    ''' </summary>
    Public Function GetDataTable(ByVal strSQL As String) As DataTable
        Dim dbcmd As IDbCommand = MPLicense.Config.getDBCommand
        Dim dt As DataTable = Nothing
        Try
            With dbcmd
                .CommandText = strSQL
                .Connection.Open()
                Dim dr As IDataReader = .ExecuteReader
                While dr.Read
                    ' Columns come from the reader's schema on the first row, with trimmed names
                    ' and types resolved from each schema row's DataType text.
                    If dt Is Nothing Then
                        dt = New DataTable("Table1")
                        Dim mSchemaTable As DataTable = dr.GetSchemaTable
                        Dim theRow As DataRow
                        For Each theRow In mSchemaTable.Rows
                            dt.Columns.Add(Trim(theRow("ColumnName").ToString), Type.GetType(theRow("DataType").ToString))
                        Next
                    End If
                    Dim thenewRow As DataRow = dt.NewRow
                    ' Array sized to the column count so GetValues fills one slot per column,
                    ' matching ItemArray order.
                    Dim current(dt.Columns.Count - 1) As Object
                    dr.GetValues(current)
                    thenewRow.ItemArray = current
                    dt.Rows.Add(thenewRow)
                End While
            End With
        Finally
            dbcmd.Connection.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Exports the chart as PNG into memory and places it on the clipboard as a bitmap. The stream
    ''' is closed in Finally.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim ms As New MemoryStream()
        Try

            'Export Chart to a Stream, specifying the desired graphics format:
            ChartControl1.ExportToImage(ms, System.Drawing.Imaging.ImageFormat.Png)

            ' Export leaves the position at the end of the stream, and the Bitmap reads from the
            ' current position, so it is rewound first.
            ms.Seek(0, SeekOrigin.Begin)
            Using img As Bitmap = New Bitmap(ms)
                System.Windows.Forms.Clipboard.SetImage(img)
            End Using
            XtraMessageBox.Show("Chart Image copied to clipboard", "Chart Copied", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            ms.Close()
        End Try

    End Sub
End Class
