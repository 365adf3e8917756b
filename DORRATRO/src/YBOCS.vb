' A user control that shows ten radio-button rating items in two groups of five, sums them into
' two subtotals and a total, and charts each client's total across appointments. The host calls
' LoadControl to place the control in its layout, LoadClient to build the history chart, and
' LoadConsultation to bind to one consultation row and restore the answers from its
' semicolon-separated CText47 string. After LoadConsultation, every item's ScoreChanged event goes
' to one handler that recomputes the sums and writes CText47 and CNumeric68 back into that row.
' Handlers are detached while answers are restored, so loading does not rewrite the row. The chart
' reads CNumeric68 per appointment through GetDataTable and turns zero scores into gaps before
' plotting.
Imports DevExpress.XtraEditors
Imports vellaLix.MPBF
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports System.Drawing.Imaging
Imports System.IO
Public Class YBOCS
    Implements IPracticeControl

#Region " Properties "


    ''' <summary>
    ''' Layout passed in by LoadControl; it is only touched there, to hide CText47 and add this
    ''' control as a new item.
    ''' </summary>
    Private hostLayout As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Set by LoadConsultation and read only to build the print header.
    ''' </summary>
    Private _clientName As String
    ''' <summary>
    ''' Set by LoadClient; LoadHistoryChart and btnRefresh query appointments for this client.
    ''' </summary>
    Private _clientGUID As Guid
    ''' <summary>
    ''' Date.MinValue until LoadConsultation sets it; btnPrint treats that value as "no appointment
    ''' date".
    ''' </summary>
    Private _appointmentDate As Date
    ''' <summary>
    ''' Subtotals of items 1-5 and 6-10 and their sum, rebuilt from zero by LoadConsultation and by
    ''' the score handler.
    ''' </summary>
    Private _obsession, _compulsion, _total As Integer
    ''' <summary>
    ''' Row that the score handler edits; the handler is only attached inside LoadConsultation, so
    ''' it never runs before this is set.
    ''' </summary>
    Private _consultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow
    ''' <summary>
    ''' ConsultationField, LayoutItemName and Title are stored for the interface and are not read
    ''' anywhere in this class.
    ''' </summary>
    Private _consultationField As String
    Private _layoutItemName As String
    Private _title As String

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
    ''' Unlike Obsession and Compulsion, setting Total also pushes the value into txtTotalScore.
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

#End Region

#Region "      Methods      "

    ''' <summary>
    ''' Designer items keep their own descriptions unless overwritten here; some groups only rename
    ''' items 1-4 or 2-4. The items pair up across the two groups: 1 and 6 use time wording, 2 and
    ''' 10 interference, 3 and 8 distress, 4 and 7 resistance, 5 and 9 control.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'set the value members

        With rbYBOCS1.RadioGroup1.Properties
            .Items(0).Description = "0 hr/day"
            .Items(1).Description = "0-1 hr/day"
            .Items(2).Description = "1-3 hr/day"
            .Items(3).Description = "3-8 hr/day"
            .Items(4).Description = "> 8 hr/day"
        End With
        With rbYBOCS2.RadioGroup1.Properties
            .Items(2).Description = "2 - Definite but manageable"
            .Items(3).Description = "3 - Substantial Impairment"
            .Items(4).Description = "4 - Incapacitating"
        End With

        With rbYBOCS3.RadioGroup1.Properties
            .Items(1).Description = "1 - Little"
            .Items(2).Description = "2 - Moderate but manageable"
            .Items(3).Description = "3 - Severe"
            .Items(4).Description = "4 - Near constant, disabling"
        End With
        With rbYBOCS4.RadioGroup1.Properties
            .Items(0).Description = "0 - Always resists"
            .Items(1).Description = "1 - Much resistance"
            .Items(2).Description = "2 - Some resistance"
            .Items(3).Description = "3 - Often yields"
            .Items(4).Description = "4 - Completely yields"
        End With
        With rbYBOCS5.RadioGroup1.Properties
            .Items(0).Description = "0 - Complete control"
            .Items(1).Description = "1 - Much control"
            .Items(2).Description = "2 - Some control"
            .Items(3).Description = "3 - Little control"
            .Items(4).Description = "4 - No control"
        End With
        With RbYBOCS6.RadioGroup1.Properties
            .Items(0).Description = "0 hr/day"
            .Items(1).Description = "0-1 hr/day"
            .Items(2).Description = "1-3 hr/day"
            .Items(3).Description = "3-8 hr/day"
            .Items(4).Description = "> 8 hr/day"
        End With
        With RbYBOCS10.RadioGroup1.Properties
            .Items(2).Description = "2 - Definite but manageable"
            .Items(3).Description = "3 - Substantial Impairment"
            .Items(4).Description = "4 - Incapacitating"
        End With

        With RbYBOCS8.RadioGroup1.Properties
            .Items(1).Description = "1 - Mild"
            .Items(2).Description = "2 - Moderate but manageable"
            .Items(3).Description = "3 - Severe"
            .Items(4).Description = "4 - Near constant, disabling"
        End With
        With RbYBOCS7.RadioGroup1.Properties
            .Items(0).Description = "0 - Always resists"
            .Items(1).Description = "1 - Much resistance"
            .Items(2).Description = "2 - Some resistance"
            .Items(3).Description = "3 - Often yields"
            .Items(4).Description = "4 - Completely yields"
        End With
        With RbYBOCS9.RadioGroup1.Properties
            .Items(0).Description = "0 - Complete control"
            .Items(1).Description = "1 - Much control"
            .Items(2).Description = "2 - Some control"
            .Items(3).Description = "3 - Little control"
            .Items(4).Description = "4 - No control"
        End With
        ''add constant line

        Dim XYDiagram As DevExpress.XtraCharts.XYDiagram = _
                  DirectCast(Me.ChartControl1.Diagram, DevExpress.XtraCharts.XYDiagram)

        ' Five dashed horizontal lines are added to the Y axis at 7, 15, 23, 31 and 40, titled
        ' Subclinical, Mild, Moderate, Severe and Extreme. Each is drawn behind the series, kept
        ' out of the legend, and labelled under the line at the far end.
        Dim constantLine1 As New DevExpress.XtraCharts.ConstantLine("Constant Line 1")
        XYDiagram.AxisY.ConstantLines.Add(constantLine1)
        constantLine1.AxisValue = 7
        constantLine1.Visible = True
        constantLine1.ShowInLegend = False
        constantLine1.ShowBehind = True
        constantLine1.Title.Visible = True
        constantLine1.Title.Text = "Subclinical"
        constantLine1.Title.TextColor = Color.RosyBrown
        constantLine1.Title.Antialiasing = False
        constantLine1.Title.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
        constantLine1.Title.ShowBelowLine = True
        constantLine1.Title.Alignment = DevExpress.XtraCharts.ConstantLineTitleAlignment.Far

        ' Specify the line color and style.
        constantLine1.Color = System.Drawing.Color.RosyBrown
        constantLine1.LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash
        constantLine1.LineStyle.Thickness = 1

        Dim constantLine2 As New DevExpress.XtraCharts.ConstantLine("Constant Line 2")
        XYDiagram.AxisY.ConstantLines.Add(constantLine2)
        constantLine2.AxisValue = 15
        constantLine2.Visible = True
        constantLine2.ShowInLegend = False
        constantLine2.ShowBehind = True
        constantLine2.Title.Visible = True
        constantLine2.Title.Text = "Mild"

        constantLine2.Title.TextColor = Color.DarkViolet
        constantLine2.Title.Antialiasing = False
        constantLine2.Title.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
        constantLine2.Title.ShowBelowLine = True
        constantLine2.Title.Alignment = DevExpress.XtraCharts.ConstantLineTitleAlignment.Far

        ' Specify the line color and style.
        constantLine2.Color = System.Drawing.Color.DarkViolet
        constantLine2.LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash
        constantLine2.LineStyle.Thickness = 1

        Dim constantLine3 As New DevExpress.XtraCharts.ConstantLine("Constant Line 3")
        XYDiagram.AxisY.ConstantLines.Add(constantLine3)
        constantLine3.AxisValue = 23
        constantLine3.Visible = True
        constantLine3.ShowInLegend = False
        constantLine3.ShowBehind = True
        constantLine3.Title.Visible = True
        constantLine3.Title.Text = "Moderate"
        constantLine3.Title.TextColor = Color.DeepPink

        constantLine3.Title.Antialiasing = False
        constantLine3.Title.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
        constantLine3.Title.ShowBelowLine = True
        constantLine3.Title.Alignment = DevExpress.XtraCharts.ConstantLineTitleAlignment.Far

        ' Specify the line color and style.
        constantLine3.Color = System.Drawing.Color.DeepPink
        constantLine3.LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash
        constantLine3.LineStyle.Thickness = 1

        Dim constantLine4 As New DevExpress.XtraCharts.ConstantLine("Constant Line 4")
        XYDiagram.AxisY.ConstantLines.Add(constantLine4)
        constantLine4.AxisValue = 31
        constantLine4.Visible = True
        constantLine4.ShowInLegend = False
        constantLine4.ShowBehind = True
        constantLine4.Title.Visible = True
        constantLine4.Title.Text = "Severe"
        constantLine4.Title.TextColor = Color.DarkSeaGreen

        constantLine4.Title.Antialiasing = False
        constantLine4.Title.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
        constantLine4.Title.ShowBelowLine = True
        constantLine4.Title.Alignment = DevExpress.XtraCharts.ConstantLineTitleAlignment.Far

        ' Specify the line color and style.
        constantLine4.Color = System.Drawing.Color.DarkSeaGreen
        constantLine4.LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash
        constantLine4.LineStyle.Thickness = 1
        Dim constantLine5 As New DevExpress.XtraCharts.ConstantLine("Constant Line 5")
        XYDiagram.AxisY.ConstantLines.Add(constantLine5)
        constantLine5.AxisValue = 40
        constantLine5.Visible = True
        constantLine5.ShowInLegend = False
        constantLine5.ShowBehind = True
        constantLine5.Title.Visible = True
        constantLine5.Title.Text = "Extreme"
        constantLine5.Title.TextColor = Color.YellowGreen

        constantLine5.Title.Antialiasing = False
        constantLine5.Title.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
        constantLine5.Title.ShowBelowLine = True
        constantLine5.Title.Alignment = DevExpress.XtraCharts.ConstantLineTitleAlignment.Far

        ' Specify the line color and style.
        constantLine5.Color = System.Drawing.Color.YellowGreen
        constantLine5.LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash
        constantLine5.LineStyle.Thickness = 1

    End Sub

    ''' <summary>
    ''' Copies the chart to the clipboard as a bitmap. The image goes through a PNG in memory, so no
    ''' file is written.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        Dim theImageStream As New IO.MemoryStream
        Try


            ChartControl1.ExportToImage(theImageStream, System.Drawing.Imaging.ImageFormat.Png)
            ' ExportToImage leaves the stream positioned at its end; rewinding lets the Bitmap
            ' read the PNG from its first byte.
            theImageStream.Seek(0, IO.SeekOrigin.Begin)
            ' The Using block disposes the bitmap once Clipboard.SetImage has returned.
            Using theImage As New Bitmap(theImageStream)
                Clipboard.SetImage(theImage)
            End Using

            DevExpress.XtraEditors.XtraMessageBox.Show("Chart Image copied to clipboard", "Chart Copied", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            ' Runs whether or not the export or the clipboard call fails. There is no Catch, so
            ' such a failure still reaches the caller after the stream is closed.
            theImageStream.Close()
          
        End Try
    End Sub

#End Region

#Region " Properties must be declared to implement the interface "

   
    ''' <summary>
    ''' Plain stored values required by IPracticeControl; none of them changes behaviour inside this
    ''' class.
    ''' </summary>
    Public Property ConsultationField() As String Implements IPracticeControl.ConsultationField
        Get
            Return _consultationField

        End Get
        Set(ByVal value As String)
            _consultationField = value

        End Set
    End Property
    Public Property LayoutItemName() As String Implements IPracticeControl.LayoutItemName
        Get
            Return _layoutItemName

        End Get
        Set(ByVal value As String)
            _layoutItemName = value

        End Set
    End Property
    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _title

        End Get
        Set(ByVal value As String)
            _title = value

        End Set
    End Property


    ''' <summary>
    ''' Precondition: the host layout must contain an item named CText47, or FindByName returns
    ''' Nothing and the next member access throws. That raw text field is kept out of the
    ''' customization form, and this control is offered in its place.
    ''' </summary>
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl

        hostLayout = ClientLayoutControl
        'hide the consultation field
        hostLayout.Items.FindByName("CText47").ShowInCustomizationForm = False

        'add a new Layout Item for this control
        Dim YBOCSLayoutItem As New DevExpress.XtraLayout.LayoutControlItem
        YBOCSLayoutItem.Name = "YBOCSLayoutItem"
        ' The new item goes into HiddenItems, so the control starts out not placed in the layout
        ' and the user must add it through customization.
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {YBOCSLayoutItem})


        'assign this control to the new item
        YBOCSLayoutItem.Control = Me

        ' The item name doubles as its caption and customization-list text. The caption is hidden
        ' so only the control shows in the layout.
        YBOCSLayoutItem.Text = YBOCSLayoutItem.Name
        YBOCSLayoutItem.TextVisible = False
        YBOCSLayoutItem.CustomizationFormText = YBOCSLayoutItem.Name
    End Sub

    ''' <summary>
    ''' Order matters: detach handlers, rebind the editors to the new row, rebuild the subtotals
    ''' from CText47, then reattach. Any ScoreChanged raised while radio values are restored
    ''' therefore does not reach the handler that would rewrite CText47 and CNumeric68.
    ''' </summary>
    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)

        'remove handlers before loading data
        RemoveHandlers()


        Me._consultationRow = ConsultationRow


        'ensure binding exist
        If txtCYBOCSScores.DataBindings.Count > 0 Then
            ' Only the first binding is removed. A new binding is added below only when no binding
            ' remains afterwards.
            txtCYBOCSScores.DataBindings.RemoveAt(0)
        End If
        If txtTotalScore.DataBindings.Count > 0 Then
            txtTotalScore.DataBindings.RemoveAt(0)
        End If

        If txtCYBOCSScores.DataBindings.Count = 0 Then
            'enable the binding
            txtCYBOCSScores.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me._consultationRow, "CText47"))
        End If
        If txtTotalScore.DataBindings.Count = 0 Then
            'enable the binding
            txtTotalScore.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me._consultationRow, "CNumeric68"))
        End If

        ' Only the two subtotals are rebuilt here. _total is left as it was; the total shown comes
        ' from the row's CNumeric68 through the binding.
        _compulsion = 0
        _obsession = 0

        ' VB string equality treats Nothing as equal to String.Empty. A row whose CText47 was
        ' cleared by the score handler therefore also clears all ten items.
        If Me._consultationRow.CText47 = String.Empty Then
            For i As Integer = 1 To 10
                ' Each item is found by name in LayoutControl1.Controls, a key lookup that ignores
                ' case. So rbYBOCS1 to rbYBOCS10 must all be direct children there, or DirectCast
                ' yields Nothing and the next line throws.
                Dim theControl As rbYBOCS = DirectCast(LayoutControl1.Controls("rbYBOCS" & i), rbYBOCS)
                theControl.RadioGroup1.EditValue = Nothing
            Next
        Else
            ' The stored string holds ten fields, each followed by ";", so Split returns eleven
            ' parts and the last is empty. For example, "2;;3;1;0;4;4;;2;1;" restores item 2 and
            ' item 8 as unset, obsession 2+3+1+0 = 6 and compulsion 4+4+2+1 = 11. Fewer than ten
            ' fields throws IndexOutOfRangeException, and a non-numeric field throws
            ' InvalidCastException.
            Dim values() As String = Me._consultationRow.CText47.Split(";"c)

            For i As Integer = 1 To 5
                Dim theControl As rbYBOCS = DirectCast(LayoutControl1.Controls("rbYBOCS" & i), rbYBOCS)
                ' An empty field means unanswered. It leaves the item unset and adds nothing,
                ' which keeps "not answered" distinct from an answer of 0.
                If values(i - 1) = String.Empty Then
                    theControl.RadioGroup1.EditValue = Nothing

                Else
                    _obsession += CType(values(i - 1), Integer)
                    theControl.RadioGroup1.EditValue = CType(values(i - 1), Integer)

                End If

            Next
            For j As Integer = 6 To 10
                Dim theControl As rbYBOCS = DirectCast(LayoutControl1.Controls("rbYBOCS" & j), rbYBOCS)
                If values(j - 1) = String.Empty Then
                    theControl.RadioGroup1.EditValue = Nothing
                Else
                    _compulsion += CType(values(j - 1), Integer)
                    theControl.RadioGroup1.EditValue = CType(values(j - 1), Integer)
                End If
            Next
        End If

        ' The subtotal editors are not bound, so they are set directly from the sums just rebuilt.
        Me.txtObsession.Value = Me._obsession
        Me.txtCompulsion.Value = Me._compulsion
        AddHandlers()

    End Sub
    ''' <summary>
    ''' All ten items share one handler, which rescans every item on any change. RemoveHandler on a
    ''' handler that is not attached does nothing, so this is harmless before the first load.
    ''' </summary>
    Private Sub RemoveHandlers()
        RemoveHandler Me.rbYBOCS1.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.rbYBOCS2.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.rbYBOCS3.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.rbYBOCS4.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.rbYBOCS5.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.RbYBOCS6.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.RbYBOCS7.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.RbYBOCS8.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.RbYBOCS9.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        RemoveHandler Me.RbYBOCS10.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged


    End Sub
    ''' <summary>
    ''' Must stay paired with RemoveHandlers. Adding twice without removing would run the handler
    ''' twice per change.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler Me.rbYBOCS1.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.rbYBOCS2.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.rbYBOCS3.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.rbYBOCS4.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.rbYBOCS5.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.RbYBOCS6.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.RbYBOCS7.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.RbYBOCS8.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.RbYBOCS9.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged
        AddHandler Me.RbYBOCS10.ScoreChanged, AddressOf Me.rbYBOCS1_ScoreChanged

    End Sub
   
    ''' <summary>
    ''' Stores the client key and rebuilds the chart at once; btnRefresh later reuses the key stored
    ''' here.
    ''' </summary>
    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient
        _clientGUID = ClientHistoryRow.ClientGUID


        LoadHistoryChart()

    End Sub
    ''' <summary>
    ''' Rebuilds the single "Scores" line series from scratch. The query returns one row per
    ''' appointment of the client that has a consultation, with its date and CNumeric68.
    ''' </summary>
    Private Sub LoadHistoryChart()


        Dim dt As DataTable = GetDataTable("SELECT Appointments.ClientGUID, Appointments.AppointmentDate, Consultation.CNumeric68 FROM Appointments INNER JOIN Consultation ON Appointments.AppointmentGUID = Consultation.AppointmentGUID WHERE Appointments.ClientGUID = '" & _clientGUID.ToString & "'")

       
        'remove existing series
        For i As Integer = ChartControl1.Series.Count - 1 To 0 Step -1
            ' Series are removed from the last index down, so each RemoveAt leaves the remaining
            ' indices valid.
            ChartControl1.Series.RemoveAt(i)
        Next

        ' GetDataTable returns Nothing when the query finds no rows. The chart then shows no
        ' series.
        If IsNothing(dt) Then
            Exit Sub
        End If
        'remove empty appointment records
        RemoveEmptyAppointments(dt)

        'add new series
        Dim ser As New Series("Scores", ViewType.Line)
        ChartControl1.Series.Add(ser)
        ser.DataSource = dt

        'set the series argument scale type to DateTime.
        ser.ArgumentScaleType = ScaleType.DateTime
        ' With a DateTime argument scale, points are placed on the X axis by AppointmentDate. The
        ' query has no ORDER BY, so row order does not decide their position.
        ser.ArgumentDataMember = "AppointmentDate"

        'set the series value scale type to Numerical 
        ser.ValueScaleType = ScaleType.Numerical
        ser.ValueDataMembers.AddRange(New String() {"CNumeric68"})

        ' Access the view-type-specific options of the series.
        Dim myView As LineSeriesView = TryCast(ser.View, LineSeriesView)
        ' Show the markers on the line.
        myView.MarkerVisibility = DevExpress.Utils.DefaultBoolean.True

    End Sub
    ''' <summary>
    ''' Walks rows from last to first. Each CNumeric column holding 0 becomes DBNull, and the row is
    ''' deleted when it then has no nonzero CNumeric68, except row 0, which is always kept. Rows
    ''' from GetDataTable are still in the Added state, so Delete removes them from the collection
    ''' at once, and the backward walk keeps the remaining indices valid. For example, scores 12, 0,
    ''' 18 at rows 0, 1 and 2 leave rows 12 and 18. A 0 in row 0 stays in the table as DBNull.
    ''' </summary>
    Private Sub RemoveEmptyAppointments(ByVal dt As DataTable)
        Dim appointmentCount As Integer = dt.Rows.Count
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            Dim dr As DataRow = dt.Rows(i)
            'replace 0 values with dbnull 
            For Each c As DataColumn In dt.Columns
                If c.ColumnName.StartsWith("CNumeric") Then
                    If Not IsDBNull(dr(c.ColumnName)) AndAlso CType(dr(c.ColumnName), Integer) = 0 Then
                        dr(c.ColumnName) = DBNull.Value
                    End If
                End If
            Next
            'remove row if all values are null
            If i <> 0 AndAlso Not HasNumericValues(dt, dr) Then

                dr.Delete()
            End If

        Next
        ' Commits the deletions and value changes so the chart's data source only sees the
        ' remaining rows.
        dt.AcceptChanges()

    End Sub


    ''' <summary>
    ''' Only the column whose name starts with CNumeric68 is tested, so the result depends on
    ''' CNumeric68 alone. It is True only when that value is not DBNull and not 0.
    ''' </summary>
    Private Function HasNumericValues(ByVal dt As DataTable, ByVal theRow As DataRow) As Boolean
        For Each dc As DataColumn In dt.Columns
            If dc.ColumnName.StartsWith("CNumeric68") And theRow("CNumeric68") IsNot DBNull.Value Then
                If CType(theRow(dc.ColumnName), Integer) <> 0 Then Return True
            End If
        Next
        Return False
    End Function
    

    ''' <summary>
    ''' Rebuilds everything from the ten items on each change, rather than adjusting by the changed
    ''' item. For example, items 3, unset, 2, 1, 0 and 4, 4, 1, 2, 1 give obsession 6, compulsion
    ''' 12, total 18 and the string "3;;2;1;0;4;4;1;2;1;". An answer of 0 is written as "0" because
    ''' the test is on EditValue being Nothing, not on the value.
    ''' </summary>
    Private Sub rbYBOCS1_ScoreChanged()


        Dim value As Integer
        _total = 0
        _obsession = 0
        _compulsion = 0
        Dim sb As New System.Text.StringBuilder


        For i As Integer = 1 To 5
            Dim theControl As rbYBOCS = DirectCast(LayoutControl1.Controls("rbYBOCS" & i), rbYBOCS)
            ' CInt of an unset EditValue (Nothing) is 0, so an unanswered item adds 0 to the sums
            ' and is stored as an empty field.
            value = CInt(theControl.RadioGroup1.EditValue)
            _total += value
            _obsession += value
            If theControl.RadioGroup1.EditValue IsNot Nothing Then sb.Append(value.ToString)
            sb.Append(";")
        Next
        For j As Integer = 6 To 10
            Dim theControl As rbYBOCS = DirectCast(LayoutControl1.Controls("rbYBOCS" & j), rbYBOCS)
            value = CInt(theControl.RadioGroup1.EditValue)
            _total += value
            _compulsion += value
            If theControl.RadioGroup1.EditValue IsNot Nothing Then sb.Append(value.ToString)
            sb.Append(";")
        Next

        ' Both row fields change inside one BeginEdit/EndEdit pair, so CText47 and CNumeric68 are
        ' committed together.
        _consultationRow.BeginEdit()


        ' The scores string always has ten fields; an unanswered item leaves its field empty.
        ' When all ten are blank, CText47 is cleared instead of storing ten empty fields.
        Dim empty As String = ";;;;;;;;;;"
        If sb.ToString = empty Then
            _consultationRow.CText47 = Nothing

        Else
            _consultationRow.CText47 = sb.ToString

        End If

        ' An unanswered form stores a total of 0, which RemoveEmptyAppointments later turns into a
        ' gap in the history chart.
        If _total = 0 Then
            _consultationRow.CNumeric68 = 0
        Else
            _consultationRow.CNumeric68 = _total
        End If
        txtObsession.Value = Me._obsession
        txtCompulsion.Value = Me._compulsion

        If txtCYBOCSScores.DataBindings.Count > 0 Then
            ' ReadValue copies the row's new CText47 and CNumeric68 into the bound editors. The
            ' guard skips a control that has no binding.
            txtCYBOCSScores.DataBindings(0).ReadValue()
        End If
        If txtTotalScore.DataBindings.Count > 0 Then
            txtTotalScore.DataBindings(0).ReadValue()
        End If

        _consultationRow.EndEdit()

    End Sub

    ''' <summary>
    ''' The print and refresh buttons are hidden while the layout is printed and restored in
    ''' Finally, so they come back even if printing throws. Errors are shown in a message box and
    ''' not rethrown.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim originalVisibility As DevExpress.XtraLayout.Utils.LayoutVisibility = btnPrintLayoutItem.Visibility
        Dim originalVisibility1 As DevExpress.XtraLayout.Utils.LayoutVisibility = btnRefreshLayoutItem.Visibility

       
        Try

            btnPrintLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            btnRefreshLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Dim print As New ControlBasePrinting(LayoutControl1)
            ' Date.MinValue means LoadConsultation has not supplied a date, so the header then
            ' carries neither client nor date.
            If Date.MinValue.Equals(_appointmentDate) Then
                print.PrintHeader = "YBOCS History"
            Else
                print.PrintHeader = "YBOCS " & _clientName & " - " & _appointmentDate.ToShortDateString
            End If
            print.PrintPreview()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "YBOCS btnPrint_Click")

        Finally

            btnPrintLayoutItem.Visibility = originalVisibility
            btnRefreshLayoutItem.Visibility = originalVisibility1

        End Try

    End Sub


    ''' <summary>
    ''' Clearing and then restoring SelectedTabPage makes the tab group apply the same selection
    ''' again after the enabled state changes. The selected page ends up unchanged.
    ''' </summary>
    Private Sub LayoutControl1_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LayoutControl1.EnabledChanged

        Dim currentTab As DevExpress.XtraLayout.LayoutGroup = TabbedControlGroup1.SelectedTabPage
        TabbedControlGroup1.SelectedTabPage = Nothing
        TabbedControlGroup1.SelectedTabPage = currentTab
    End Sub
#End Region

    

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reruns the history query with the client key stored by LoadClient, so totals saved since
        ' then show up.
        LoadHistoryChart()
    End Sub

    ''' <summary>
    ''' Does nothing here; this control writes its values into the consultation row as each item
    ''' changes.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save

    End Sub

    ''' <summary>
    ''' Runs the SQL on the command from MPLicense.Config.getDBCommand and copies every row into a
    ''' new DataTable. The table and its columns are created from the reader's schema on the first
    ''' row, so a query with no rows returns Nothing, which LoadHistoryChart checks for.
    ''' </summary>
    Public Function GetDataTable(ByVal strSQL As String) As DataTable
        Dim cmd As IDbCommand = MPLicense.Config.getDBCommand()
        Dim dt As DataTable = Nothing
        Dim dr As IDataReader
        Dim row As DataRow
        Dim objArr() As Object
        Dim SchemaTable As DataTable
        Try
            With cmd
                .CommandText = strSQL
                .Connection.Open()
                dr = .ExecuteReader()

                Do While dr.Read()
                    If dt Is Nothing Then

                        dt = New DataTable("Table1")
                        SchemaTable = dr.GetSchemaTable
                        'adding the columns to the new table
                        For Each theRow As DataRow In SchemaTable.Rows
                            ' Column types come from Type.GetType on the schema's type name.
                            ' Column names are trimmed before use.
                            dt.Columns.Add(Trim(theRow("ColumnName").ToString), Type.GetType(theRow("DataType").ToString))
                        Next
                    End If

                    row = dt.NewRow
                    ' The array is sized to the column count so GetValues fills one slot per
                    ' column before it becomes the row's ItemArray.
                    ReDim objArr(dt.Columns.Count - 1)
                    dr.GetValues(objArr)

                    row.ItemArray = objArr
                    dt.Rows.Add(row)

                Loop
            End With
        Finally
            ' The connection is closed even when opening, executing or reading throws. The
            ' exception itself still propagates to the caller.
            cmd.Connection.Close()
        End Try
        Return dt
    End Function


End Class
