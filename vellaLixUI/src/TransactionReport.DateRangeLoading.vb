' Loads the transaction report for a checked date range when the Load button is clicked. LoadData
' stops if no presenter is set or ValidateInputs rejects the range. Otherwise it shows a wait
' cursor and dialog, points the grid at the view for the selected radio option and asks the
' presenter to fill it. FromDate and ToDate give the presenter the date editors as yyyy-MM-dd
' strings.
Imports DevExpress.XtraEditors

Partial Public Class TransactionReport
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.ITransactions

    ''' <summary>
    ''' Nothing for a Date is its default, the minimum date, which ValidateInputs treats as an unset
    ''' editor.
    ''' </summary>
    Public Const NoDate As Date = Nothing

    Private Sub LoadData()
        If presenter Is Nothing Then Exit Sub
        If Not ValidateInputs() Then Exit Sub

        Dim c As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            MainForm.ShowNewWaitDialog("Generating report...")
            ' Values 0, 1 and 2 each pair a grid view with the presenter fill method for it; any
            ' other value fills nothing.
            Select Case CInt(rbTransactionDate.EditValue)

                Case 0 'Invoice
                    grdTransactions.MainView = gvInvoices
                    presenter.FillInvoicesList()
                Case 1
                    grdTransactions.MainView = gvPayments
                    presenter.FillPaymentsList()
                Case 2
                    grdTransactions.MainView = gvExtendedTransactionList
                    presenter.FillExtendedInvoicesPaymentsList()


            End Select
        Finally
            ' Runs even if a fill throws, so the dialog is always hidden and the cursor restored.
            MainForm.HideNewWaitDialog()
            Cursor.Current = c
        End Try
    End Sub

    Public Property FromDate() As String Implements MPPresenter.ITransactions.FromDate
        Get
            Return Format(dteFrom.DateTime, "yyyy-MM-dd")
        End Get
        Set(ByVal Value As String)
            dteFrom.DateTime = CDate(Value)
        End Set
    End Property

    Public Property ToDate() As String Implements MPPresenter.ITransactions.ToDate
        Get
            Return Format(dteTo.DateTime, "yyyy-MM-dd")
        End Get
        Set(ByVal Value As String)
            ' Adds 86399 seconds, so a value for day D becomes D at 23:59:59 and the range covers
            ' the whole last day.
            dteTo.DateTime = DateAdd(DateInterval.Second, 3600 * 24 - 1, CDate(Value))
        End Set
    End Property

    Private Function ValidateInputs() As Boolean
        If String.IsNullOrEmpty(Me.ToDate) OrElse dteTo.DateTime = NoDate Then
            XtraMessageBox.Show("'To' date is not defined", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If String.IsNullOrEmpty(Me.FromDate) OrElse dteFrom.DateTime = NoDate Then
            XtraMessageBox.Show("'From' date is not defined", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Both sides are parsed from day-only strings, so equal From and To days pass; only an
        ' earlier To day fails.
        If CDate(Me.ToDate) < CDate(Me.FromDate) Then
            XtraMessageBox.Show("'From' date must be prior to the 'To' date", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        LoadData()
    End Sub

End Class
