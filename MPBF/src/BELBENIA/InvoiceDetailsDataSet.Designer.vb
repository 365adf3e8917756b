Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class InvoiceDetailsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GeneralLedgerDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GeneralLedgerRowChangedEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowChanged(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GeneralLedgerRowChangingEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowChanging(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GeneralLedgerRowDeletedEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowDeleted(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GeneralLedgerRowDeletingEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowDeleting(Me, New GeneralLedgerRowChangeEvent(CType(e.Row,GeneralLedgerRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class InvoicesItemsRow
        Inherits Global.System.Data.DataRow
        
        Private tableInvoicesItems As InvoicesItemsDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableInvoicesItems = CType(Me.Table,InvoicesItemsDataTable)
            Me.InvoiceItemGUID = Guid.NewGuid
        End Sub
        
        Public Function GetGeneralLedgerRow() As GeneralLedgerRow
            Return CType(Me.GetParentRow("GeneralLedger_InvoicesItems"),GeneralLedgerRow)
        End Function
        
        Public Property GLGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.GLGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.GLGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.GLGUIDColumn)
        End Function
        
        Public Sub SetGLGUIDNull()
            Me(Me.tableInvoicesItems.GLGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemGUIDColumn)
        End Function
        
        Public Property ItemGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsItemGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemGUIDColumn)
        End Function
        
        Public Sub SetItemGUIDNull()
            Me(Me.tableInvoicesItems.ItemGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemSellPrice() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemSellPriceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceItemSellPrice because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemSellPriceColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemSellPriceNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemSellPriceColumn)
        End Function
        
        Public Sub SetInvoiceItemSellPriceNull()
            Me(Me.tableInvoicesItems.InvoiceItemSellPriceColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemSellPriceTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceItemSellPriceTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemSellPriceTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn)
        End Function
        
        Public Sub SetInvoiceItemSellPriceTotalNull()
            Me(Me.tableInvoicesItems.InvoiceItemSellPriceTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemDiscount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemDiscountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemDiscount because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemDiscountColumn) = value
            End Set
        End Property
        
        Public Function IsItemDiscountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemDiscountColumn)
        End Function
        
        Public Sub SetItemDiscountNull()
            Me(Me.tableInvoicesItems.ItemDiscountColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemDiscountTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemDiscountTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemDiscountTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemDiscountTotalColumn) = value
            End Set
        End Property
        
        Public Function IsItemDiscountTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemDiscountTotalColumn)
        End Function
        
        Public Sub SetItemDiscountTotalNull()
            Me(Me.tableInvoicesItems.ItemDiscountTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemGSTAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemGSTAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemGSTAmount because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemGSTAmountColumn) = value
            End Set
        End Property
        
        Public Function IsItemGSTAmountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemGSTAmountColumn)
        End Function
        
        Public Sub SetItemGSTAmountNull()
            Me(Me.tableInvoicesItems.ItemGSTAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemGSTAmountTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemGSTAmountTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemGSTAmountTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemGSTAmountTotalColumn) = value
            End Set
        End Property
        
        Public Function IsItemGSTAmountTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemGSTAmountTotalColumn)
        End Function
        
        Public Sub SetItemGSTAmountTotalNull()
            Me(Me.tableInvoicesItems.ItemGSTAmountTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemNettPrice() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemNettPriceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemNettPrice because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemNettPriceColumn) = value
            End Set
        End Property
        
        Public Function IsItemNettPriceNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemNettPriceColumn)
        End Function
        
        Public Sub SetItemNettPriceNull()
            Me(Me.tableInvoicesItems.ItemNettPriceColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemQuantity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemQuantityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemQuantity because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemQuantityColumn) = value
            End Set
        End Property
        
        Public Function IsItemQuantityNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemQuantityColumn)
        End Function
        
        Public Sub SetItemQuantityNull()
            Me(Me.tableInvoicesItems.ItemQuantityColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemTotal because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemTotalColumn) = value
            End Set
        End Property
        
        Public Function IsItemTotalNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemTotalColumn)
        End Function
        
        Public Sub SetItemTotalNull()
            Me(Me.tableInvoicesItems.ItemTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceItemCode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemCodeColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemCodeNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemCodeColumn)
        End Function
        
        Public Sub SetInvoiceItemCodeNull()
            Me(Me.tableInvoicesItems.InvoiceItemCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceItemDescription because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemDescriptionColumn)
        End Function
        
        Public Sub SetInvoiceItemDescriptionNull()
            Me(Me.tableInvoicesItems.InvoiceItemDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ConsultationTypeColour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ConsultationTypeColourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ConsultationTypeColour because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ConsultationTypeColourColumn) = value
            End Set
        End Property
        
        Public Function IsConsultationTypeColourNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ConsultationTypeColourColumn)
        End Function
        
        Public Sub SetConsultationTypeColourNull()
            Me(Me.tableInvoicesItems.ConsultationTypeColourColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemAppointmentGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceItemAppointmentGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn)
        End Function
        
        Public Sub SetInvoiceItemAppointmentGUIDNull()
            Me(Me.tableInvoicesItems.InvoiceItemAppointmentGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ItemSellPriceLessDiscount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ItemSellPriceLessDiscount because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn) = value
            End Set
        End Property
        
        Public Function IsItemSellPriceLessDiscountNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn)
        End Function
        
        Public Sub SetItemSellPriceLessDiscountNull()
            Me(Me.tableInvoicesItems.ItemSellPriceLessDiscountColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AccountGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.AccountGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AccountGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.AccountGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsAccountGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.AccountGUIDColumn)
        End Function
        
        Public Sub SetAccountGUIDNull()
            Me(Me.tableInvoicesItems.AccountGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InvoiceItemReferencedClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableInvoicesItems.InvoiceItemReferencedClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InvoiceItemReferencedClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvoicesItems.InvoiceItemReferencedClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsInvoiceItemReferencedClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableInvoicesItems.InvoiceItemReferencedClientGUIDColumn)
        End Function
        
        Public Sub SetInvoiceItemReferencedClientGUIDNull()
            Me(Me.tableInvoicesItems.InvoiceItemReferencedClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class InvoicesItemsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As InvoicesItemsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As InvoicesItemsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As InvoicesItemsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class GeneralLedgerRow
        Inherits Global.System.Data.DataRow
        
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGeneralLedger = CType(Me.Table,GeneralLedgerDataTable)
            Me.GLGUID = Guid.NewGuid
        End Sub
        
        Public Function GetInvoicesItemsRows() As InvoicesItemsRow()
            Return CType(Me.GetChildRows("GeneralLedger_InvoicesItems"),InvoicesItemsRow())
        End Function
        
        Public Property GLGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableGeneralLedger.GLGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableGeneralLedger.GLGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLGUIDColumn)
        End Function
        
        Public Property ClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.ClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableGeneralLedger.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property GLTransactionDateTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLTransactionDateTime because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = value
            End Set
        End Property
        
        Public Function IsGLTransactionDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionDateTimeColumn)
        End Function
        
        Public Sub SetGLTransactionDateTimeNull()
            Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property GLTransactionTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLTransactionTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLTransactionTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionTypeIDColumn)
        End Function
        
        Public Sub SetGLTransactionTypeIDNull()
            Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property GLAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLAmount because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLAmountColumn) = value
            End Set
        End Property
        
        Public Function IsGLAmountNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAmountColumn)
        End Function
        
        Public Sub SetGLAmountNull()
            Me(Me.tableGeneralLedger.GLAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property GLEntryCreatedBy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLEntryCreatedByColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLEntryCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = value
            End Set
        End Property
        
        Public Function IsGLEntryCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLEntryCreatedByColumn)
        End Function
        
        Public Sub SetGLEntryCreatedByNull()
            Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property GLLocationID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGeneralLedger.GLLocationIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GLLocationID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGeneralLedger.GLLocationIDColumn) = value
            End Set
        End Property
        
        Public Function IsGLLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLLocationIDColumn)
        End Function
        
        Public Sub SetGLLocationIDNull()
            Me(Me.tableGeneralLedger.GLLocationIDColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
