Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class InvoiceDetailsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GeneralLedgerRow
        Inherits Global.System.Data.DataRow
        
        Private tableGeneralLedger As GeneralLedgerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLPractitionerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPractitionerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPractitionerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPractitionerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLPractitionerIDNull()
            Me(Me.tableGeneralLedger.GLPractitionerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLTransactionNotes() As String
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionNotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLTransactionNotes because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLTransactionNotesNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionNotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLTransactionNotesNull()
            Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLIDNull()
            Me(Me.tableGeneralLedger.GLIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvoicePrinted() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoicePrintedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoicePrinted because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoicePrintedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvoicePrintedNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoicePrintedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvoicePrintedNull()
            Me(Me.tableGeneralLedger.InvoicePrintedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvoiceSellPriceTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoiceSellPriceTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceSellPriceTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoiceSellPriceTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvoiceSellPriceTotalNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoiceSellPriceTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvoiceSellPriceTotalNull()
            Me(Me.tableGeneralLedger.InvoiceSellPriceTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvoiceDiscountTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoiceDiscountTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceDiscountTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoiceDiscountTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvoiceDiscountTotalNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoiceDiscountTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvoiceDiscountTotalNull()
            Me(Me.tableGeneralLedger.InvoiceDiscountTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvoiceGSTTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoiceGSTTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceGSTTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoiceGSTTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvoiceGSTTotalNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoiceGSTTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvoiceGSTTotalNull()
            Me(Me.tableGeneralLedger.InvoiceGSTTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvoiceGrandTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoiceGrandTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceGrandTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoiceGrandTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvoiceGrandTotalNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoiceGrandTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvoiceGrandTotalNull()
            Me(Me.tableGeneralLedger.InvoiceGrandTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ItemSellPriceLessDiscountTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.ItemSellPriceLessDiscountTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemSellPriceLessDiscountTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.ItemSellPriceLessDiscountTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsItemSellPriceLessDiscountTotalNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ItemSellPriceLessDiscountTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetItemSellPriceLessDiscountTotalNull()
            Me(Me.tableGeneralLedger.ItemSellPriceLessDiscountTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLPaidByClientEntryTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLPaidByClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLPaidByClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLPaidByClientEntryTypeIDNull()
            Me(Me.tableGeneralLedger.GLPaidByClientEntryTypeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvoiceStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.InvoiceStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceStatus because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.InvoiceStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvoiceStatusNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.InvoiceStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvoiceStatusNull()
            Me(Me.tableGeneralLedger.InvoiceStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChequeNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.ChequeNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ChequeNumber because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.ChequeNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChequeNumberNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ChequeNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChequeNumberNull()
            Me(Me.tableGeneralLedger.ChequeNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLFullPartialPayment() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLFullPartialPaymentColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLFullPartialPayment because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLFullPartialPaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLFullPartialPaymentNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLFullPartialPaymentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLFullPartialPaymentNull()
            Me(Me.tableGeneralLedger.GLFullPartialPaymentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLAutoGeneratedPaymentGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLAutoGeneratedPaymentGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLAutoGeneratedPaymentGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLAutoGeneratedPaymentGUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLAutoGeneratedPaymentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAutoGeneratedPaymentGUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLAutoGeneratedPaymentGUIDNull()
            Me(Me.tableGeneralLedger.GLAutoGeneratedPaymentGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLAutoGeneratePayment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLAutoGeneratePaymentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLAutoGeneratePayment because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLAutoGeneratePaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLAutoGeneratePaymentNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAutoGeneratePaymentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLAutoGeneratePaymentNull()
            Me(Me.tableGeneralLedger.GLAutoGeneratePaymentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLAutoGeneratePaymentAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLAutoGeneratePaymentAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLAutoGeneratePaymentAmount because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLAutoGeneratePaymentAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLAutoGeneratePaymentAmountNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAutoGeneratePaymentAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLAutoGeneratePaymentAmountNull()
            Me(Me.tableGeneralLedger.GLAutoGeneratePaymentAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLLinkToInvoice() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLLinkToInvoiceColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLLinkToInvoice because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLLinkToInvoiceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLLinkToInvoiceNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLLinkToInvoiceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLLinkToInvoiceNull()
            Me(Me.tableGeneralLedger.GLLinkToInvoiceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLTransactionNotes_Private() As String
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionNotes_PrivateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLTransactionNotes_Private because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionNotes_PrivateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGLTransactionNotes_PrivateNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionNotes_PrivateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGLTransactionNotes_PrivateNull()
            Me(Me.tableGeneralLedger.GLTransactionNotes_PrivateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Class GeneralLedgerRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GeneralLedgerRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GeneralLedgerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GeneralLedgerRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub GeneralLedgerRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub InvoicesItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As InvoicesItemsRowChangeEvent)
    
End Class
End Namespace
