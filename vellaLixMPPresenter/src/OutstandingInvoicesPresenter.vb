' Loads location, client and user lists into an outstanding-invoices view when constructed, and
' separately offers a shared query returning every invoice that still has a positive balance.
' Invoices are GeneralLedger rows of transaction type 2, and their payments are summed from
' GeneralLedgerPayment and subtracted, both rounded to two places. Which of two SQL texts runs is
' decided by Config.getIsNetworkVersion on each call. The network text fills the referenced client
' inside SQL, while the other path runs a second query and copies the matches into the table row
' by row.
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors
Imports vellaLix.MPLicense
Public Class OutstandingInvoicesPresenter

    ''' <summary>
    ''' The inner query groups each ledger row with its payments. HAVING keeps type-2 rows whose
    ''' rounded amount minus rounded paid total is above zero, or positive-amount rows with no
    ''' payment at all. The outer join back to GeneralLedger_1 adds the notes and printed flag,
    ''' which are not in the grouping. Example: an amount of 100.004 with payments of 40 and 60
    ''' gives 100.00 - 100.00 = 0, so the row is dropped. GLReferenceToClientGUID here is the
    ''' ledger's own value, which the code below may overwrite.
    ''' </summary>
    Private Const STR_SELECTInvoices_SQLCE As String = "SELECT     a.GLGUID, a.ClientGUID, a.InvoiceDate, " &
           "a.InvoicePractitionerID, a.LocationID, a.GLID, a.InvoiceAmount, a.AmountPaid, a.OutstandingBalance, " &
           " a.InvoiceStatus, a.ClientEntryTypeID, GeneralLedger_1.GLTransactionNotes, " &
           "a.GLReferenceToClientGUID, GeneralLedger_1.InvoicePrinted   " &
           "FROM         (SELECT     GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLReferenceToClientGUID, " &
           "   GeneralLedger.GLTransactionDateTime AS InvoiceDate, GeneralLedger.GLPractitionerID AS InvoicePractitionerID, " &
           "   GeneralLedger.GLLocationID AS LocationID, GeneralLedger.GLID, ROUND(GeneralLedger.GLAmount,2) AS InvoiceAmount, " &
           "   ROUND(SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)),2) AS AmountPaid, " &
           "   ROUND(GeneralLedger.GLAmount,2) - ROUND(SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)),2) AS OutstandingBalance, GeneralLedger.InvoiceStatus, " &
           "   Client.ClientEntryTypeID " &
           "FROM          GeneralLedger INNER JOIN " &
           "  Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " &
           "  GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID   " &
           "GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLReferenceToClientGUID, GeneralLedger.GLTransactionTypeID, " &
           "   GeneralLedger.GLAmount, GeneralLedger.GLTransactionDateTime, GeneralLedger.InvoiceStatus, " &
           "   GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedger.GLPractitionerID, GeneralLedger.GLLocationID, GeneralLedger.GLID, " &
           "   Client.ClientEntryTypeID " &
           "HAVING      (GeneralLedger.GLTransactionTypeID = 2) AND (ROUND(GeneralLedger.GLAmount,2) - ROUND(SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)),2) > 0) OR  " &
           " (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLAmount > 0) AND (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL))    " &
           "AS a INNER JOIN GeneralLedger AS GeneralLedger_1 ON a.GLGUID = GeneralLedger_1.GLGUID"

    ''' <summary>
    ''' Same filter as the query above, but GLReferenceToClientGUID comes from a subquery instead:
    ''' the first non-null InvoiceItemReferencedClientGUID among the invoice's items, or NULL when
    ''' none has one.
    ''' </summary>
    Private Const STR_SELECTInvoices As String = "SELECT a.GLGUID, a.ClientGUID, a.InvoiceDate,  " &
        "a.InvoicePractitionerID, a.LocationID, a.GLID, a.InvoiceAmount, a.AmountPaid, a.OutstandingBalance, " &
        "a.InvoiceStatus, a.ClientEntryTypeID, GeneralLedger_1.GLTransactionNotes, " &
        "GLReferenceToClientGUID = (SELECT TOP 1 InvoiceItemReferencedClientGUID " &
        "FROM InvoicesItems WHERE InvoicesItems.GLGUID = a.GLGUID " &
        "AND InvoicesItems.InvoiceItemReferencedClientGUID IS NOT NULL), GeneralLedger_1.InvoicePrinted " &
        "FROM   (SELECT   GeneralLedger.GLGUID, " &
        "   GeneralLedger.ClientGUID, GeneralLedger.GLReferenceToClientGUID, GeneralLedger.GLTransactionDateTime AS InvoiceDate, GeneralLedger.GLPractitionerID AS InvoicePractitionerID, " &
        "GeneralLedger.GLLocationID AS LocationID, GeneralLedger.GLID, ROUND(GeneralLedger.GLAmount,2) AS InvoiceAmount, " &
        "ROUND(SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)),2) AS AmountPaid, " &
        " ROUND(GeneralLedger.GLAmount,2) - ROUND(SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)),2) AS OutstandingBalance, " &
        "                GeneralLedger.InvoiceStatus, Client.ClientEntryTypeID " &
        "FROM GeneralLedger INNER JOIN Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID " &
        "GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLReferenceToClientGUID, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLAmount, GeneralLedger.GLTransactionDateTime, GeneralLedger.InvoiceStatus, " &
        "GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedger.GLPractitionerID, GeneralLedger.GLLocationID, GeneralLedger.GLID, Client.ClientEntryTypeID " &
        "HAVING  (GeneralLedger.GLTransactionTypeID = 2) AND (ROUND(GeneralLedger.GLAmount,2) - ROUND(SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)),2) > 0)  OR " &
        "(GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLAmount > 0) AND (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL)) AS a INNER JOIN " &
        "GeneralLedger AS GeneralLedger_1 ON a.GLGUID = GeneralLedger_1.GLGUID"


    ''' <summary>
    ''' Receives the lookup datasets. It is only assigned in the public constructor.
    ''' </summary>
    Private ReadOnly _view As IOutstandingInvoices

    ''' <summary>
    ''' Fills all three view lists at once, so the view must accept those property assignments by
    ''' the time it is passed in.
    ''' </summary>
    Public Sub New(view As IOutstandingInvoices)
        _view = view
        Call Init()
    End Sub

    ''' <summary>
    ''' Being private, this stops outside code from creating a presenter without a view.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Each call runs its own database fill: locations, then clients, then users.
    ''' </summary>
    Private Sub Init()

        Call GetLocationsList()
        Call GetClientList()
        Call GetUserList()

    End Sub

    Private Sub GetUserList()

        ' The factory supplies the adapter, and the filled dataset is handed to the view as a
        ' whole.
        Dim da As IdpUserListDataAdapter = DataAdapterFactory.GetdpUserListDataAdapter
        Dim ds As New dpUserListDataSet
        da.Fill(ds, False)

        _view.Userlist = ds

    End Sub


    Private Sub GetClientList()
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter
        Dim ds As New dpClientListDataSet

        da.Fill(ds, 0, 0, True, False)
        _view.ClientList = ds
    End Sub


    Private Sub GetLocationsList()

        Dim da As ILocationsDataAdapter = DataAdapterFactory.GetLocationsDataAdapter
        Dim ds As New LocationsDataSet

        da.Fill(ds)
        _view.LocationList = ds

    End Sub

    ''' <summary>
    ''' Shared, so it needs no presenter instance. On any query failure it shows the message and
    ''' returns Nothing, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function GetOutstandingInvoices() As DataTable

        Dim bIsNetwork As Boolean = Config.getIsNetworkVersion

        Dim dtb As New DataTableBuilder
        Dim cmdText As String
        Dim dt, dtInvoiceItems As DataTable

        Try

            If bIsNetwork Then
                cmdText = STR_SELECTInvoices
            Else
                cmdText = STR_SELECTInvoices_SQLCE
            End If

            dt = dtb.GetDataTable(cmdText)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetOutstandingInvoices")
            Return Nothing
        End Try

        ' Offline path. Every GLGUID in the result is quoted and joined with commas, so two rows
        ' give "'g1','g2'," before the last comma is trimmed.
        If Not bIsNetwork Then

            Dim dr As DataRow
            Dim glguid As Guid
            Dim strGLGUID As String = ""
            For Each dr In dt.Rows
                strGLGUID &= String.Format("'{0}',", dr("GLGUID"))
            Next
            Dim intLength As Integer = Len(strGLGUID)

            dtInvoiceItems = Nothing

            ' With no invoices the length is 0, the second query is skipped, dtInvoiceItems stays
            ' Nothing and dt is returned unchanged.
            If intLength > 0 Then

                'truncate the final comma from the strGLGUDs
                strGLGUID = Left(strGLGUID, intLength - 1)

                ' The IN list is built only from GLGUID values read from the first result.
                cmdText = String.Format("SELECT GLGUID, InvoiceItemReferencedClientGUID FROM InvoicesItems WHERE GLGUID IN ({0}) AND InvoiceItemReferencedClientGUID IS NOT NULL", strGLGUID)
                Try
                    dtInvoiceItems = dtb.GetDataTable(cmdText)
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "GetOutstandingInvoices")
                    Return Nothing
                End Try

            End If


            ' For each invoice, the first item row whose GLGUID matches supplies the referenced
            ' client. The jump to TheEnd then skips the remaining items. The work grows with
            ' invoices times items.
            If Not IsNothing(dtInvoiceItems) Then

                Dim ef As Integer = 0

                For intRow = ef To dt.Rows.Count - 1
                    glguid = DirectCast(dt.Rows(intRow)("GLGUID"), Guid)

                    For Each drdetail As DataRow In dtInvoiceItems.Rows

                        ' The cell holds a boxed value, and Equals matches when that value is a
                        ' Guid equal to the invoice's.
                        If drdetail("GLGUID").Equals(glguid) Then
                            dt.Rows(intRow).Item("GLReferenceToClientGUID") = drdetail("InvoiceItemReferencedClientGUID")
                            GoTo TheEnd
                        End If

                    Next
' Reaching this label simply moves on to the next invoice.
TheEnd:
                Next


            End If

        End If

        ' Invoices with no matching item keep the GeneralLedger value from the first query.
        Return dt

    End Function


End Class
