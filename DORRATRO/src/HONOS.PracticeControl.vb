' Shows and edits HoNOS ratings. LoadClient charts each consultation's total score against its
' appointment date. LoadConsultation binds twelve rating controls, a total box, a disorder lookup
' and a free-text box to one consultation row. LoadControl hides the CNumeric7 to CNumeric20 and
' CText40 items from the host layout's customization form and offers this control as a hidden
' layout item instead. Whenever any rating changes, the total is recomputed into CNumeric20 and
' pushed back into the score box, while the client row, client name and appointment date are kept
' in fields so refresh and print can reuse them.
Imports vellaLix

Partial Public Class HONOS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

#Region " Load Client "
    ''' <summary>
    ''' Fills a fresh dataset for the client's GUID, drops consultations without a total score, then
    ''' rebuilds the chart as a single line series of CNumeric20 plotted against AppointmentDate.
    ''' </summary>
    Public Sub LoadClient(ByRef ClientHistoryRow As MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

        Dim dpHonosDS As New MPBF.dpHonosDataSet
        Dim dpHonosDA As MPBF.IdpHonosDataAdapter = MPBF.DataAdapterFactory.GetdpHonosDataAdapter
        dpHonosDA.Fill(dpHonosDS, ClientHistoryRow.ClientGUID)

        ' The latest row passed in is kept, so beRefresh reloads the client that was loaded
        ' last.
        _ClientHistoryRow = ClientHistoryRow

        ' Remove Empty Appointments
        RemoveEmptyAppointments(dpHonosDS)

        ' Create Chart
        With Me.ChartControl1
            ' Counting down from Count - 1 and removing index 0 each time clears every existing
            ' series, so repeated loads or refreshes never stack duplicate lines.
            Dim SeriesNameEnum As Integer = .Series.Count - 1
            Do Until SeriesNameEnum < 0
                .Series.RemoveAt(0)
                SeriesNameEnum -= 1
            Loop
            Dim charSeries As New DevExpress.XtraCharts.Series("HoNOS Score", DevExpress.XtraCharts.ViewType.Line)

            .Series.Add(charSeries)
            ' Every row left in the Consultation table becomes one point, because rows deleted
            ' earlier are gone after AcceptChanges.
            charSeries.DataSource = dpHonosDS.Consultation
            charSeries.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
            charSeries.ArgumentDataMember = "AppointmentDate"
            charSeries.ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            charSeries.ValueDataMembers.AddRange(New String() {"CNumeric20"})
            CType(charSeries.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
        End With
    End Sub
    ''' <summary>
    ''' Zeroes in every CNumeric column become DBNull so they read as unanswered, and then rows
    ''' without a total are deleted. For example, a row whose CNumeric20 is 0 becomes DBNull and
    ''' drops out of the chart.
    ''' </summary>
    Private Sub RemoveEmptyAppointments(ByVal dpHonosDS As MPBF.dpHonosDataSet)
        Dim rowNumber As Int32 = 0
        Dim rowCount As Int32 = dpHonosDS.Consultation.Rows.Count
        For Each row As MPBF.dpHonosDataSet.ConsultationRow In dpHonosDS.Consultation.Rows
            rowNumber += 1

            ' Convert all 0 to DBNull
            For Each col As DataColumn In dpHonosDS.Consultation.Columns
                If col.ColumnName.StartsWith("CNumeric") Then
                    ' The DBNull test has to come first, because CInt on DBNull would throw, and
                    ' AndAlso skips the conversion when the cell is empty.
                    If Not row.Item(col.ColumnName) Is DBNull.Value AndAlso CInt(row.Item(col.ColumnName)) = 0 Then
                        row.Item(col.ColumnName) = DBNull.Value
                    End If

                End If
            Next

            ' Remove Empty Appointments
            If Not HasNumericValues(dpHonosDS, row) Then row.Delete()

        Next
        ' Delete only marks rows, and AcceptChanges is what removes them from the table the chart
        ' is bound to.
        dpHonosDS.AcceptChanges()

    End Sub
    ''' <summary>
    ''' The loop walks every column but only ever tests CNumeric20, so a row counts as non-empty
    ''' only when its total is non-null and non-zero.
    ''' </summary>
    Private Function HasNumericValues(ByVal dpHonosDS As MPBF.dpHonosDataSet, ByVal theRow As MPBF.dpHonosDataSet.ConsultationRow) As Boolean
        For Each column As DataColumn In dpHonosDS.Consultation.Columns
            If column.ColumnName.StartsWith("CNumeric20") And Not theRow.Item("CNumeric20") Is DBNull.Value Then
                If CInt(theRow.Item(column.ColumnName)) <> 0 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

#End Region
#Region " Load Consultation "
    ''' <summary>
    ''' Keeps the client name and appointment date for the print header, then rebinds all editors to
    ''' the given row.
    ''' </summary>
    Public Sub LoadConsultation(ByRef ConsultationRow As MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)
        Me.consultationRow = ConsultationRow
        ' remove data bindings 
        If RbHONOS1.rgrpHONOS.DataBindings.Count > 0 Then
            For i As Integer = 1 To 12
                CType(LayoutControl1.Controls.Item("RbHONOS" & CStr(i)), rbHONOS).rgrpHONOS.DataBindings.RemoveAt(0)
            Next
            CType(LayoutControl1.Controls.Item("txtScore"), DevExpress.XtraEditors.SpinEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item("ddDisorder"), DevExpress.XtraEditors.LookUpEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item("txtOtherDisorder"), DevExpress.XtraEditors.TextEdit).DataBindings.RemoveAt(0)
        End If

        ' Load Data
        ' HoNOS
        For i As Integer = 1 To 12
            ' Item i is bound to CNumeric(i + 7), so RbHONOS1 maps to CNumeric8 and RbHONOS12 to
            ' CNumeric19; CNumeric20 holds the total and CNumeric7 the disorder.
            CType(LayoutControl1.Controls.Item("RbHONOS" & CStr(i)), rbHONOS).rgrpHONOS.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CNumeric" & CStr(i + 7)))
        Next
        CType(LayoutControl1.Controls.Item("txtScore"), DevExpress.XtraEditors.SpinEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CNumeric20"))
        CType(LayoutControl1.Controls.Item("ddDisorder"), DevExpress.XtraEditors.LookUpEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CNumeric7"))

        'saved as free text
        CType(LayoutControl1.Controls.Item("txtOtherDisorder"), DevExpress.XtraEditors.TextEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.consultationRow, "CText40"))

    End Sub

    ''' <summary>
    ''' The host layout passed in has to already contain items named CNumeric7 through CNumeric20
    ''' and CText40, since each one is looked up by name here.
    ''' </summary>
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl
        ' Hide data items
        Dim name As String
        With hostLayout.Items
            For i As Integer = 7 To 20
                name = "CNumeric" & CStr(i)
                .FindByName(name).ShowInCustomizationForm = False
            Next
            .FindByName("CText40").ShowInCustomizationForm = False
        End With

        ' add layout item
        Dim cLayoutItem As New DevExpress.XtraLayout.LayoutControlItem
        cLayoutItem.Name = "HoNOSLayoutItem"
        ' Because it sits among the hidden items, the HoNOS control is offered in the
        ' customization form rather than placed on the layout straight away.
        hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {cLayoutItem})
        cLayoutItem.Control = Me
        cLayoutItem.Text = "honosLayoutItem"
        cLayoutItem.TextVisible = False
        cLayoutItem.CustomizationFormText = "honosLayoutItem"

        ' Bind data
        LoadDisorders()

    End Sub

    ''' <summary>
    ''' Builds the disorder list for the lookup, which writes the chosen Value number into CNumeric7
    ''' and shows the Description text.
    ''' </summary>
    Private Sub LoadDisorders()
        Dim datatable As New DataTable
        datatable.Columns.Add("Value", GetType(Decimal))
        datatable.Columns.Add("Description", GetType(String))


        With datatable
            .Rows.Add(1, "A - Phobic")
            .Rows.Add(2, "B - Anxiety")
            .Rows.Add(3, "C - Obsessive-compulsive")
            .Rows.Add(4, "D - Stress")
            .Rows.Add(5, "E - Dissociative")
            .Rows.Add(6, "F - Somatoform")
            .Rows.Add(7, "G - Eating")
            .Rows.Add(8, "H - Sleep")
            .Rows.Add(9, "I - Sexual")
            .Rows.Add(10, "J - Other - please specify...")

        End With

        ' Ddisorder
        ddDisorder.Properties.DataSource = datatable
        ddDisorder.Properties.ShowHeader = False
        ddDisorder.Properties.ValueMember = "Value"
        ddDisorder.Properties.DisplayMember = "Description"

    End Sub

#End Region

    ''' <summary>
    ''' Recomputes the total from all twelve items on any change, so the order in which items are
    ''' answered does not matter. Unanswered items count as zero; for example, 2 + 3 + 1 with nine
    ''' blanks gives 6.
    ''' </summary>
    Private Sub RbHONOS1_ScoreChanged() Handles RbHONOS2.ScoreChanged, RbHONOS3.ScoreChanged, RbHONOS4.ScoreChanged, RbHONOS5.ScoreChanged, RbHONOS6.ScoreChanged, RbHONOS7.ScoreChanged, RbHONOS8.ScoreChanged, RbHONOS9.ScoreChanged, RbHONOS10.ScoreChanged, RbHONOS11.ScoreChanged, RbHONOS12.ScoreChanged, RbHONOS1.ScoreChanged
        Dim score As Decimal = 0
        score = ItemValue(RbHONOS1.rgrpHONOS.EditValue) + ItemValue(RbHONOS2.rgrpHONOS.EditValue) + ItemValue(RbHONOS3.rgrpHONOS.EditValue) + ItemValue(RbHONOS4.rgrpHONOS.EditValue) + ItemValue(RbHONOS5.rgrpHONOS.EditValue) + ItemValue(RbHONOS6.rgrpHONOS.EditValue) + ItemValue(RbHONOS7.rgrpHONOS.EditValue) + ItemValue(RbHONOS8.rgrpHONOS.EditValue) + ItemValue(RbHONOS9.rgrpHONOS.EditValue) + ItemValue(RbHONOS10.rgrpHONOS.EditValue) + ItemValue(RbHONOS11.rgrpHONOS.EditValue) + ItemValue(RbHONOS12.rgrpHONOS.EditValue)

        consultationRow.BeginEdit()
        consultationRow.CNumeric20 = score
        ' Setting the column directly does not refresh the bound spin edit, so ReadValue pulls the
        ' new total from the row into it.
        If txtScore.DataBindings.Count > 0 Then txtScore.DataBindings.Item(0).ReadValue()
        consultationRow.EndEdit()

    End Sub

    ''' <summary>
    ''' Nothing and DBNull both give 0, so a blank item adds nothing to the total.
    ''' </summary>
    Private Function ItemValue(ByVal value As Object) As Decimal
        If value Is Nothing OrElse value Is DBNull.Value Then Return 0
        Return CDec(value)
    End Function

    Private Sub ddDisorder_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddDisorder.EditValueChanged
        ' Only value 10, the "Other - please specify" entry, enables the free-text box for
        ' CText40.
        If CInt(ddDisorder.EditValue) <> 10 Then
            txtOtherDisorder.Enabled = False
        Else
            txtOtherDisorder.Enabled = True
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Hide Print Button
        Dim layoutVisibility As DevExpress.XtraLayout.Utils.LayoutVisibility = btnPrintLayoutItem.Visibility

        ' The button's layout item is hidden so it does not appear in the printout, and Finally
        ' restores its earlier visibility even when the preview fails.
        Try
            btnPrintLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Dim controlPrinter As New ControlBasePrinting(LayoutControl1)
            controlPrinter.PrintHeader = "HoNOS - " & _clientName & " - " & _appointmentDate.ToShortDateString
            controlPrinter.PrintPreview()
        Catch ex As Exception
            ' Errors are shown in a message box rather than rethrown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "HONOS btnPrint_Click")
        Finally
            btnPrintLayoutItem.Visibility = layoutVisibility
        End Try

    End Sub


#Region " Data Bindings "
    Public Property ConsultationField() As String Implements IPracticeControl.ConsultationField
        Get
            Return _consultationField
        End Get
        Set(ByVal Value As String)
            _consultationField = Value
        End Set
    End Property
    Public Property LayoutItemName() As String Implements IPracticeControl.LayoutItemName
        Get
            Return _layoutItemName
        End Get
        Set(ByVal Value As String)
            _layoutItemName = Value
        End Set
    End Property
    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property
    Public Sub Save() Implements IPracticeControl.Save

    End Sub

#End Region

    Private Sub beRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles beRefresh.Click
        ' Queries the database again for the row last passed to LoadClient and redraws the chart
        ' from the fresh data.
        LoadClient(_ClientHistoryRow)
    End Sub

End Class
