' The presenters' resources, which the first commit does not hold: the picture a client without one of
' their own is shown with, in its plainest form (a grey figure drawn here), and the queries of the MYOB
' exports (MYOB.vb), which fill in the dates ({ts ...} literals) and, for payments, the deposit account.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property anonymous() As System.Drawing.Bitmap
            Get
                Dim picture As New System.Drawing.Bitmap(96, 96)
                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(picture)
                    g.Clear(System.Drawing.Color.WhiteSmoke)
                    g.FillEllipse(System.Drawing.Brushes.Silver, 30, 10, 36, 36)
                    g.FillEllipse(System.Drawing.Brushes.Silver, 14, 50, 68, 70)
                End Using
                Return picture
            End Get
        End Property

        Friend ReadOnly Property CustomerSQL() As String
            Get
                Return "SELECT c.LastName AS [Co./Last Name], c.FirstName AS [First Name], c.FriendlyClientID AS [Card ID], " &
                       "e.EmailAddress AS [Addr 1 - Email], p.PhoneNo AS [Addr 1 - Phone No. 1] " &
                       "FROM Client c LEFT OUTER JOIN Email e ON e.ClientGUID = c.ClientGUID AND e.PrimaryEmail = 1 " &
                       "LEFT OUTER JOIN Phone p ON p.ClientGUID = c.ClientGUID AND p.PrimaryPhone = 1 " &
                       "WHERE c.ClientEntryTypeID = 1 ORDER BY c.LastName, c.FirstName"
            End Get
        End Property

        Friend ReadOnly Property ItemSQL() As String
            Get
                Return "SELECT ItemCode AS [Item Number], ItemDescription AS [Item Name], ItemSellPrice AS [Selling Price], " &
                       "AccountingItemCode AS [Income Acct] FROM Items WHERE IsSaleable = 1 ORDER BY ItemCode"
            End Get
        End Property

        ' {0} and {1}: the first day and the day after the last.
        Friend ReadOnly Property ItemSalesSQL() As String
            Get
                Return "SELECT c.LastName AS [Co./Last Name], c.FirstName AS [First Name], gl.GLID AS [Invoice No.], " &
                       "gl.GLTransactionDateTime AS [Date], ii.InvoiceItemCode AS [Item Number], ii.ItemQuantity AS [Quantity], " &
                       "ii.InvoiceItemDescription AS [Description], ii.InvoiceItemSellPrice AS [Price], ii.ItemDiscount AS [Discount] " &
                       "FROM GeneralLedger gl INNER JOIN InvoicesItems ii ON ii.GLGUID = gl.GLGUID " &
                       "INNER JOIN Client c ON c.ClientGUID = gl.ClientGUID " &
                       "WHERE gl.GLTransactionTypeID = 2 AND gl.GLTransactionDateTime >= {0} AND gl.GLTransactionDateTime < {1} " &
                       "ORDER BY gl.GLID"
            End Get
        End Property

        ' The deposit account (the first value MYOB.vb fills in) is read from the stored MYOBDepositAccount
        ' option, so no text goes into the query; {1} and {2}: the first day and the day after the last.
        Friend ReadOnly Property PaymentSQL() As String
            Get
                Return "SELECT (SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'MYOBDepositAccount') AS [Deposit Account No.], " &
                       "gl.GLID AS [ID No.], gl.GLTransactionDateTime AS [Date], c.LastName AS [Co./Last Name], c.FirstName AS [First Name], " &
                       "inv.GLID AS [Invoice No.], glp.AmountPaid AS [Amount Applied], pt.PaymentType AS [Payment Method], gl.ChequeNumber AS [Cheque No.] " &
                       "FROM GeneralLedger gl INNER JOIN GeneralLedgerPayment glp ON glp.GLGUID = gl.GLGUID " &
                       "LEFT OUTER JOIN GeneralLedger inv ON inv.GLGUID = glp.GLPaymentForGLGUID " &
                       "INNER JOIN Client c ON c.ClientGUID = gl.ClientGUID " &
                       "LEFT OUTER JOIN PaymentTypes pt ON pt.PaymentTypeGUID = gl.GLPaymentTypeGUID " &
                       "WHERE gl.GLTransactionTypeID = 1 AND gl.GLTransactionDateTime >= {1} AND gl.GLTransactionDateTime < {2} " &
                       "ORDER BY gl.GLID"
            End Get
        End Property

    End Module

End Namespace
