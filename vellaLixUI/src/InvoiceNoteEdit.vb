''' <summary>
''' Shows the saved notes of one general ledger invoice row for editing and writes the edited text
''' back on OK. The constructor keeps the row that Load and OK read from. OK does not write into
''' that row: it loads the record again by its GLGuid, sets the notes and saves. Cancel closes
''' without saving.
''' </summary>
Public Class InvoiceNoteEdit

    Dim _invoiceRow As DataRow

    Public Sub New(ByVal InvoiceRow As DataRow, ByVal CLientName As String)

        ' This call is required by the designer.
        InitializeComponent()

        _invoiceRow = InvoiceRow
        ' The label's designer text is a format string: {0} takes the row's GLID and {1} takes the
        ' client name.
        LabelControl1.Text = String.Format(LabelControl1.Text, _invoiceRow.Item("GLID"), CLientName)

    End Sub

    Private Sub InvoiceNoteEdit_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim pNotesObject As Object = _invoiceRow.Item("GLTransactionNotes")

        ' A database null in the notes column shows as an empty memo.
        If IsDBNull(pNotesObject) Then
            InvoiceNotesMemoEdit.Text = ""
        Else
            InvoiceNotesMemoEdit.Text = CType(pNotesObject, String)
        End If

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Dim pData As New MPBF.GeneralLedgerDataSet
        Dim pDA = MPBF.DataReaderFactory.GetInvoicesDataAdapter

        pDA.FillByGLGUID(pData, _invoiceRow.Item("GLGuid"))

        ' Row 0 is the record that FillByGLGUID loaded for this row's GLGuid.
        pData.GeneralLedger(0).GLTransactionNotes = InvoiceNotesMemoEdit.Text

        pDA.Update_Override(pData)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
