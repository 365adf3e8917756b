' Persists one ledger transaction: an amount, a date, integer type, location and practitioner
' codes, banking status and notes, tied to a Client through the Client-GeneralLedger association
' stored in the ClientGUID column. Its invoice lines live in an InvoicesItems collection. The
' read-only total properties sum a chosen item property over that collection with Evaluate, so
' each read recomputes the total instead of storing it. CustomName and LinkedTransaction are held
' in memory only, while InvoiceStatus and the other fields are written to the table. The nested
' FieldsClass exposes typed operands, including a Client branch, for building criteria against
' these columns.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo


Namespace Data
    Public Class GeneralLedger
        Inherits XPLiteObject

#Region "Properties"
        Private _linkedTransaction As Integer
        Private _customName As String
        Private _invoiceStatus As Integer

        Private fGLGUID As Guid
        ''' <summary>
        ''' Key(True) lets XPO generate the Guid, so callers need not assign it.
        ''' </summary>
        <Key(True)> _
        Public Property GLGUID() As Guid
            Get
                Return fGLGUID
            End Get
            Set(ByVal value As Guid)
                SetPropertyValue("GLGUID", fGLGUID, value)
            End Set
        End Property

        Private m_client As Client
        ''' <summary>
        ''' The association name must match the one declared on Client's side, and Persistent stores
        ''' the reference in the ClientGUID column.
        ''' </summary>
        <Association("Client-GeneralLedger"), Persistent("ClientGUID")> _
        Public Property Client() As Client
            Get
                Return m_client
            End Get
            Set(value As Client)
                SetPropertyValue("Client", m_client, value)
            End Set
        End Property

        Private fGLTransactionDateTime As DateTime
        Public Property GLTransactionDateTime() As DateTime
            Get
                Return fGLTransactionDateTime
            End Get
            Set(ByVal value As DateTime)
                SetPropertyValue("GLTransactionDateTime", fGLTransactionDateTime, value)
            End Set
        End Property

        ''' <summary>
        ''' These codes are plain integer columns rather than associations, so XPO makes no
        ''' referential check on them.
        ''' </summary>
        Private fGLTransactionTypeID As Integer
        Public Property GLTransactionTypeID() As Integer
            Get
                Return fGLTransactionTypeID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("GLTransactionTypeID", fGLTransactionTypeID, value)
            End Set
        End Property


        ''' <summary>
        ''' This stored amount is independent of the invoice item sums below; nothing in this class
        ''' updates one from the other.
        ''' </summary>
        Private fGLAmount As Decimal
        Public Property GLAmount() As Decimal
            Get
                Return fGLAmount
            End Get
            Set(ByVal value As Decimal)
                SetPropertyValue("GLAmount", fGLAmount, value)
            End Set
        End Property


        Private fGLLocationID As Integer
        Public Property GLLocationID() As Integer
            Get
                Return fGLLocationID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("GLLocationID", fGLLocationID, value)
            End Set
        End Property


        Private fGLPractitionerID As Integer
        Public Property GLPractitionerID() As Integer
            Get
                Return fGLPractitionerID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("GLPractitionerID", fGLPractitionerID, value)
            End Set
        End Property


        Private fGLTransactionNotes As String
        ''' <summary>
        ''' Unlimited size maps the notes to a large text column instead of a length-limited one.
        ''' </summary>
        <Size(SizeAttribute.Unlimited)> _
        Public Property GLTransactionNotes() As String
            Get
                Return fGLTransactionNotes
            End Get
            Set(ByVal value As String)
                SetPropertyValue("GLTransactionNotes", fGLTransactionNotes, value)
            End Set
        End Property

        Private fGLPaymentBanked As Boolean
        Public Property GLPaymentBanked() As Boolean
            Get
                Return fGLPaymentBanked
            End Get
            Set(ByVal value As Boolean)
                SetPropertyValue("GLPaymentBanked", fGLPaymentBanked, value)
            End Set
        End Property

        ''' <summary>
        ''' As a non-nullable DateTime this can never be Nothing; until it is assigned it holds
        ''' DateTime.MinValue.
        ''' </summary>
        Private fGLPaymentBankedDate As DateTime
        Public Property GLPaymentBankedDate() As DateTime
            Get
                Return fGLPaymentBankedDate
            End Get
            Set(ByVal value As DateTime)
                SetPropertyValue("GLPaymentBankedDate", fGLPaymentBankedDate, value)
            End Set
        End Property

        ''' <summary>
        ''' An integer kept alongside the Guid key; nothing in this class assigns or checks it, so
        ''' its values come from the caller.
        ''' </summary>
        Private fGLID As Integer
        Public Property GLID() As Integer
            Get
                Return fGLID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("GLID", fGLID, value)
            End Set
        End Property

        ''' <summary>
        ''' An integer code kept as a plain column, with no lookup relation declared here.
        ''' </summary>
        Private fGLPaidByClientEntryTypeID As Integer
        Public Property GLPaidByClientEntryTypeID() As Integer
            Get
                Return fGLPaidByClientEntryTypeID
            End Get
            Set(value As Integer)
                SetPropertyValue("GLPaidByClientEntryTypeID", fGLPaidByClientEntryTypeID, value)
            End Set
        End Property

        Private fInvoicePrinted As Boolean
        Public Property InvoicePrinted() As Boolean
            Get
                Return fInvoicePrinted
            End Get
            Set(value As Boolean)
                SetPropertyValue("InvoicePrinted", fInvoicePrinted, value)
            End Set
        End Property

        ''' <summary>
        ''' NoForeignKey stops XPO from creating a database foreign-key constraint for this link.
        ''' The association name must match the one on InvoicesItems so that XPO can fill the
        ''' collection from that table.
        ''' </summary>
        <NoForeignKey(),
        Association("GeneralLedger-InvoicesItems", GetType(InvoicesItems))> _
        Public ReadOnly Property InvoicesItems() As XPCollection(Of InvoicesItems)
            Get
                Return GetCollection(Of InvoicesItems)("InvoicesItems")
            End Get
        End Property

        ''' <summary>
        ''' Each read evaluates a Sum over InvoicesItems in memory, loading the collection if
        ''' needed, so the result includes unsaved items in this session; items of 12.00 and 8.00
        ''' give 20.00.
        ''' </summary>
        Public ReadOnly Property InvoiceSellPriceTotal() As Decimal
            Get
                Return CDec(Evaluate(New AggregateOperand("InvoicesItems", "InvoiceItemSellPriceTotal", Aggregate.Sum)))
            End Get
        End Property

        Public ReadOnly Property InvoiceDiscountTotal() As Decimal
            Get
                ' Follows the same pattern as InvoiceSellPriceTotal, over each item's
                ' ItemDiscountTotal; if the aggregate comes back as Nothing, CDec turns it into 0.
                Return CDec(Evaluate(New AggregateOperand("InvoicesItems", "ItemDiscountTotal", Aggregate.Sum)))
            End Get
        End Property

        Public ReadOnly Property InvoiceGSTTotal() As Decimal
            Get
                ' Sums ItemGSTAmountTotal across the items; the figure is recomputed on every
                ' read, so repeated reads in a loop repeat the summation.
                Return CDec(Evaluate(New AggregateOperand("InvoicesItems", "ItemGSTAmountTotal", Aggregate.Sum)))
            End Get
        End Property

        ''' <summary>
        ''' NonPersistent keeps this value out of the table, so it is lost when the entry is
        ''' reloaded; SetPropertyValue still raises the property-changed notification.
        ''' </summary>
        <NonPersistent()>
        Public Property CustomName() As String
            Get
                Return _customName
            End Get
            Set(ByVal value As String)
                SetPropertyValue("CustomName", _customName, value)
            End Set
        End Property

        ''' <summary>
        ''' Also held in memory only; it starts at 0 for each newly created or loaded object.
        ''' </summary>
        <NonPersistent()>
        Public Property LinkedTransaction() As Integer
            Get
                Return _linkedTransaction
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("LinkedTransaction", _linkedTransaction, value)
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Sums each item's ItemTotal; items of 11.00 and 22.00 give 33.00. The result is not
        ''' copied into GLAmount, which is stored separately.
        ''' </summary>
        Public ReadOnly Property InvoiceGrandTotal() As Decimal
            Get
                Return CDec(Evaluate(New AggregateOperand("InvoicesItems", "ItemTotal", Aggregate.Sum)))
            End Get
        End Property

        ''' <summary>
        ''' Sums ItemSellPriceLessDiscount for each item, using the same on-demand Evaluate pattern
        ''' as the other totals.
        ''' </summary>
        Public ReadOnly Property ItemSellPriceLessDiscountTotal() As Decimal
            Get
                Return CDec(Evaluate(New AggregateOperand("InvoicesItems", "ItemSellPriceLessDiscount", Aggregate.Sum)))
            End Get
        End Property

        ''' <summary>
        ''' Unlike CustomName and LinkedTransaction, this property has no NonPersistent attribute,
        ''' so XPO maps it to a column and saves it.
        ''' </summary>
        Public Property InvoiceStatus() As Integer
            Get
                Return _invoiceStatus
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("InvoiceStatus", _invoiceStatus, value)
            End Set
        End Property

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        ''' <summary>
        ''' Binds the entry to Session.DefaultSession, so it is saved through that shared session
        ''' rather than a session the caller supplies.
        ''' </summary>
        Public Sub New()
            MyBase.New(Session.DefaultSession)
        End Sub

        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
            ' XPO runs AfterConstruction only for newly created objects, not for objects loaded
            ' from the database, so this marks new entries as unprinted without resetting saved
            ' ones.
            InvoicePrinted = False
        End Sub

        Private Sub UpdateTotals(sender As Object, e As XPCollectionChangedEventArgs)
        End Sub

        
        ''' <summary>
        ''' Created on first access and reused afterwards; FieldsClass holds no state beyond an
        ''' optional path prefix.
        ''' </summary>
        Public Shared ReadOnly Property Fields As FieldsClass
            Get
                If ReferenceEquals(_fields, Nothing) Then
                    _fields = New FieldsClass()
                End If
                Return _fields
            End Get
        End Property
        Private Shared _fields As FieldsClass

        Public Class FieldsClass
            Inherits PersistentBase.FieldsClass

            Public Sub New()
            End Sub
            ''' <summary>
            ''' Given a property name, GetNestedName prefixes each field with that name and a dot,
            ''' so this class can build paths that start from a GeneralLedger reference held by
            ''' another object.
            ''' </summary>
            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            ''' <summary>
            ''' Each f-prefixed member returns the same operand as its unprefixed partner, here
            ''' GLGUID, so either name builds identical criteria.
            ''' </summary>
            Public ReadOnly Property fGLGUID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLGUID"))
                End Get
            End Property

            Public ReadOnly Property GLGUID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLGUID"))
                End Get
            End Property

            ''' <summary>
            ''' Returns Client's own FieldsClass built with the prefix Client, so a property reached
            ''' through it resolves to a path such as Client.&lt;name&gt;, which lets criteria
            ''' traverse the association.
            ''' </summary>
            Public ReadOnly Property Client() As Client.FieldsClass
                Get
                    Return New Client.FieldsClass(GetNestedName("Client"))
                End Get
            End Property

            Public ReadOnly Property fGLTransactionDateTime() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLTransactionDateTime"))
                End Get
            End Property

            Public ReadOnly Property GLTransactionDateTime() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLTransactionDateTime"))
                End Get
            End Property

            Public ReadOnly Property fGLTransactionTypeID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLTransactionTypeID"))
                End Get
            End Property

            Public ReadOnly Property GLTransactionTypeID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLTransactionTypeID"))
                End Get
            End Property

            Public ReadOnly Property fGLAmount() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLAmount"))
                End Get
            End Property

            Public ReadOnly Property GLAmount() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLAmount"))
                End Get
            End Property

            Public ReadOnly Property fGLLocationID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLLocationID"))
                End Get
            End Property

            Public ReadOnly Property GLLocationID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLLocationID"))
                End Get
            End Property

            Public ReadOnly Property fGLPractitionerID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPractitionerID"))
                End Get
            End Property

            Public ReadOnly Property GLPractitionerID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPractitionerID"))
                End Get
            End Property

            Public ReadOnly Property fGLTransactionNotes() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLTransactionNotes"))
                End Get
            End Property

            Public ReadOnly Property GLTransactionNotes() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLTransactionNotes"))
                End Get
            End Property

            Public ReadOnly Property fGLPaymentBanked() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPaymentBanked"))
                End Get
            End Property

            Public ReadOnly Property GLPaymentBanked() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPaymentBanked"))
                End Get
            End Property

            Public ReadOnly Property fGLPaymentBankedDate() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPaymentBankedDate"))
                End Get
            End Property

            Public ReadOnly Property GLPaymentBankedDate() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPaymentBankedDate"))
                End Get
            End Property

            Public ReadOnly Property fGLID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLID"))
                End Get
            End Property

            Public ReadOnly Property GLID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLID"))
                End Get
            End Property

            Public ReadOnly Property fGLPaidByClientEntryTypeID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPaidByClientEntryTypeID"))
                End Get
            End Property

            Public ReadOnly Property GLPaidByClientEntryTypeID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("GLPaidByClientEntryTypeID"))
                End Get
            End Property

            Public ReadOnly Property fInvoicePrinted() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("InvoicePrinted"))
                End Get
            End Property

            Public ReadOnly Property InvoicePrinted() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("InvoicePrinted"))
                End Get
            End Property

        End Class

    End Class

End Namespace
