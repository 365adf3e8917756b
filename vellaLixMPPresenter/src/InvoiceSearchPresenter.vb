' Fills an invoice search view with general ledger rows for one GLID, joined to the client's name,
' and with a fixed two-row lookup of transaction type IDs. The constructor sends the type lookup
' to the view straight away. Each GetTransactions call then replaces the view's ledger list with a
' new table.
Imports vellaLix.MPBF
Imports MPLicense
Imports System.Data
Public Class InvoiceSearchPresenter
    Private _view As IInvoiceSearch

    Dim daSearch As IdpGLSearchDataAdapter = DataAdapterFactory.GetdpGLSearchDataAdapter

    ''' <summary>
    ''' The client name comes back in two ready-made forms, "First Last" and "Last, First", and {0}
    ''' is filled with the GLID by String.Format.
    ''' </summary>
    Private strSQL As String = "SELECT    GeneralLedger.GLGUID, GeneralLedger.ClientGUID, " _
                             & "Client.FirstName + ' ' + Client.LastName AS ClientFirstLastName, " _
                             & "Client.LastName + ', ' + Client.FirstName AS ClientLastFirstName, GeneralLedger.GLAmount, GeneralLedger.GLID, " _
                             & " GeneralLedger.GLTransactionDateTime, GeneralLedger.GLTransactionTypeID FROM GeneralLedger INNER JOIN Client ON GeneralLedger.ClientGUID = Client.ClientGUID WHERE GeneralLedger.GLID = {0}"

    Public Sub New(ByVal view As IInvoiceSearch)
        _view = view
        GetTransactionTypes()
    End Sub

    Public Sub GetTransactions(ByVal GLID As Integer)
        Dim cf As IDbCommand
        cf = Config.getDBCommand()
        Dim dt As New DataTable


        Try

            With cf
                .CommandType = CommandType.Text
                ' GLID is an Integer, so it formats as plain digits; for example, 1045 gives
                ' "WHERE GeneralLedger.GLID = 1045".
                .CommandText = String.Format(strSQL, GLID)
                .Connection.Open()
                dt.Load(cf.ExecuteReader)
            End With

        Catch ex As Exception

            ' The error is shown and swallowed, so dt, possibly empty, is still handed to the view
            ' below.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "GetTransactions")

        Finally

            cf.Connection.Close()

        End Try

        _view.GeneralLedgerList = dt
    End Sub

    Private Sub GetTransactionTypes()
        Dim dt As New DataTable
        With dt
            .Columns.Add("ID", GetType(Integer))
            .Columns.Add("Description", GetType(String))
            .BeginLoadData()

            Dim row As DataRow
            row = dt.NewRow
            ' The rows go in as ID 2 then ID 1, so the table is not ordered by ID.
            row(0) = 2
            row(1) = "I"
            .Rows.Add(row)

            Dim row2 As DataRow
            row2 = dt.NewRow
            row2(0) = 1
            row2(1) = "P"
            .Rows.Add(row2)


            .EndLoadData()
            ' This marks both rows Unchanged, so the lookup does not carry pending inserts.
            .AcceptChanges()

        End With

        _view.TransactionTypeList = dt
    End Sub


End Class
