' Scores a DASS questionnaire of 42 radio-group items and keeps a consultation row in step with
' the answers, and handles the control's print, info, refresh and tab actions.
' RbDASS1_ScoreChanged adds each item's score to the anxiety, depression or stress total chosen by
' the item's Tag. It then writes the per-item answers and the three totals to consultationRow and
' makes the bound score editors re-read the row. RemoveEmptyAppointments prepares a history
' dataset: it turns zero score columns into nulls and drops rows that have no positive score,
' using HasNumericValues for that test.
Imports DevExpress.XtraEditors
Imports vellaLix.MPBF
Imports System.Text

Partial Public Class DASS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    Friend WithEvents txtAnxietyScore As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtDepressionScore As DevExpress.XtraEditors.SpinEdit

#Region " I Practice Control variables "

    Private _consultationField As String
    Private _layoutItemName As String
    Private _title As String

#End Region


    ''' <summary>
    ''' Client name and appointment date are used only to build the print preview header.
    ''' </summary>
    Private _clientName As String
    Private _appointmentDate As Date
    ''' <summary>
    ''' Running subscale totals; RbDASS1_ScoreChanged resets them to zero and rebuilds them from
    ''' every item on each call.
    ''' </summary>
    Private _anxiety As Integer
    Private _depression As Integer
    Private _stress As Integer
    ''' <summary>
    ''' Target of every score write in RbDASS1_ScoreChanged, so it must be set before that method
    ''' runs. The local of the same name in RemoveEmptyAppointments is a different row type.
    ''' </summary>
    Private consultationRow As ConsultationDataSet.ConsultationRow

    Private Sub RemoveEmptyAppointments(ByVal dpDASSDS As dpDASSDataSet)

        ' because the grid insists on adding a new consultation appointment
        ' we have make sure that if the "line" is empty, we remove it

        Dim i As Integer = 0
        Dim cnt As Integer = dpDASSDS.Consultation.Rows.Count

        ' The loop walks backwards because deleting a row that is still in the Added state removes
        ' it from Rows at once. Going downwards keeps the indices of the rows not yet visited
        ' valid.
        For r As Integer = cnt - 1 To 0 Step -1
            Dim consultationRow As dpDASSDataSet.ConsultationRow = CType(dpDASSDS.Consultation.Rows(r), dpDASSDataSet.ConsultationRow)

            i += 1

            ' this fixes up the scoring on the historic chart
            For Each myColumn As DataColumn In dpDASSDS.Consultation.Columns

                If myColumn.ColumnName.StartsWith("CNumeric") Then
                    ' Null or zero values are both normalised to DBNull. After this step a
                    ' CNumeric value is either null or nonzero, so zero scores do not plot as real
                    ' points.
                    If IsDBNull(consultationRow(myColumn.ColumnName)) OrElse Convert.ToInt32(consultationRow(myColumn.ColumnName)) = 0 Or consultationRow(myColumn.ColumnName) Is Nothing Then
                        consultationRow(myColumn.ColumnName) = DBNull.Value
                    End If
                End If

            Next

            If Not HasNumericValues(dpDASSDS, consultationRow) Then
                consultationRow.Delete()
            End If

        Next

        ' This commits the deletions, so rows deleted from the Unchanged state leave the table. It
        ' also marks the remaining rows unchanged, so the null-normalising edits are not treated
        ' as pending changes.
        dpDASSDS.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Returns True as soon as CNumeric61, 62 or 63 holds a value above zero. For example, 61 null,
    ''' 62 = 5 and 63 null gives True, while all null gives False.
    ''' </summary>
    Private Function HasNumericValues(ByVal dpDASSDS As dpDASSDataSet, ByVal theRow As dpDASSDataSet.ConsultationRow) As Boolean

        For Each myColumn As DataColumn In dpDASSDS.Consultation.Columns

            If myColumn.ColumnName.StartsWith("CNumeric61") And theRow("CNumeric61") IsNot DBNull.Value Then
                ' does this column contain a value > 0 ?
                If CInt(theRow(myColumn.ColumnName)) > 0 Then
                    Return True
                End If
            End If

            If myColumn.ColumnName.StartsWith("CNumeric62") And theRow("CNumeric62") IsNot DBNull.Value Then
                ' does this column contain a value > 0 ?
                If CInt(theRow(myColumn.ColumnName)) > 0 Then
                    Return True
                End If
            End If

            If myColumn.ColumnName.StartsWith("CNumeric63") And theRow("CNumeric63") IsNot DBNull.Value Then
                ' does this column contain a value > 0 ?
                If CInt(theRow(myColumn.ColumnName)) > 0 Then
                    Return True
                End If
            End If

        Next

        Return False

    End Function

    Private Sub RbDASS1_ScoreChanged()

        _anxiety = 0
        _depression = 0
        _stress = 0

        Dim DASSResponse As StringBuilder = New StringBuilder()
        Dim questionScore As Integer
        Dim subscale As String

        ' An unanswered item has a Nothing EditValue, which CType turns into 0. It therefore adds
        ' nothing to its subscale, and an item whose Tag is not A, D or S is ignored.
        For i As Integer = 1 To 42
            subscale = CType(CType(Me.LayoutControl1.Controls("RbDASS" & i.ToString()), RbDASS).Tag, String)
            questionScore = CType(CType(Me.LayoutControl1.Controls("RbDASS" & i.ToString()), RbDASS).RadioGroup1.EditValue, Integer)

            Select Case subscale
                Case "A"
                    Me._anxiety += questionScore
                Case "D"
                    Me._depression += questionScore
                Case "S"
                    Me._stress += questionScore
                Case Else

            End Select

            ' Each item adds its score only if answered, but always adds a separator. Depression
            ' item 2 and anxiety item 3 with the rest blank give "2;3;" followed by only
            ' semicolons.
            If CType(Me.LayoutControl1.Controls("RbDASS" & i.ToString()), RbDASS).RadioGroup1.EditValue IsNot Nothing Then
                DASSResponse.Append(questionScore.ToString())
            End If
            DASSResponse.Append(";")


        Next

        ' BeginEdit and EndEdit bracket the answer text and all three totals, so they are
        ' committed to the row together.
        consultationRow.BeginEdit()
        Dim emptyString As String = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' The comparison string is the output when no item is answered; in that case the answer
        ' text is cleared instead of stored as separators only.
        If DASSResponse.ToString = emptyString Then
            consultationRow.CText38 = Nothing
        Else
            consultationRow.CText38 = DASSResponse.ToString
        End If


        If Me._depression = 0 Then
            consultationRow.CNumeric61 = 0
        Else
            consultationRow.CNumeric61 = CDec(Me.Depression)
        End If

        If Me._anxiety = 0 Then
            consultationRow.CNumeric62 = 0
        Else
            consultationRow.CNumeric62 = CDec(Me.Anxiety)
        End If

        If Me._stress = 0 Then
            consultationRow.CNumeric63 = 0
        Else
            consultationRow.CNumeric63 = CDec(Me.Stress)
        End If

        ' ensure that the bindings reflect the changes
        If Me.txtDASSScores.DataBindings.Count > 0 Then
            Me.txtDASSScores.DataBindings.Item(0).ReadValue()
        End If

        If Me.txtDepressionScore.DataBindings.Count > 0 Then
            Me.txtDepressionScore.DataBindings.Item(0).ReadValue()
        End If

        If Me.txtAnxietyScore.DataBindings.Count > 0 Then
            Me.txtAnxietyScore.DataBindings.Item(0).ReadValue()
        End If

        If Me.txtStressScore.DataBindings.Count > 0 Then
            Me.txtStressScore.DataBindings.Item(0).ReadValue()
        End If

        consultationRow.EndEdit()

    End Sub


    Private Sub btnDASSInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDASSInfo.Click
        Dim DASSInfoForm = New DASSInfo
        'Use FormStartPosition!=Manual in the forms properties window... this meand the forms startposition will default to that value.
        'But in this case, you need to change the Startposition to CenterParent for the call outlined below, which is set when the form is constructed
        DASSInfoForm.StartPosition = FormStartPosition.CenterParent
        ' ShowDialog does not dispose the form when it closes, hence the explicit Dispose after it
        ' returns.
        DASSInfoForm.ShowDialog()
        DASSInfoForm.Dispose()
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim originalVisibility = btnPrintLayoutItem.Visibility

        Try

            ' The print button's layout item is hidden so it does not appear in the preview of
            ' LayoutControl1. The Finally block restores its earlier visibility even if the
            ' preview fails.
            btnPrintLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Dim myPrintControl As New ControlBasePrinting(LayoutControl1)
            ' The header reads "DASS - " plus the client name and the appointment's short date.
            myPrintControl.PrintHeader = "DASS - " & _clientName & " - " & _appointmentDate.ToShortDateString
            myPrintControl.PrintPreview()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "DASS btnPrint_Click")
        Finally
            btnPrintLayoutItem.Visibility = originalVisibility
        End Try
    End Sub

    Private Sub LayoutControl1_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LayoutControl1.EnabledChanged
        'if the last Tabpage in the tabbed control group is visible when a client is selected and the form is loading,
        'an exception occurs - odd, so this is probably a bug in DevXpress
        Dim g As DevExpress.XtraLayout.LayoutGroup = Me.TabbedControlGroup1.SelectedTabPage
        ' Clearing the selection and then assigning the saved page reselects the same tab that was
        ' active before.
        Me.TabbedControlGroup1.SelectedTabPage = Nothing
        Me.TabbedControlGroup1.SelectedTabPage = g


    End Sub

    ''' <summary>
    ''' The IPracticeControl properties only store and return their backing strings.
    ''' </summary>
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

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Rebuilds the history chart on demand through LoadHistoryChart.
        LoadHistoryChart()
    End Sub

    Public Sub Save() Implements IPracticeControl.Save

    End Sub

End Class
