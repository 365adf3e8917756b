' Holds general-ledger rows in memory as one strongly typed table inside a DataSet. The outer
' DataSet creates a single GeneralLedgerDataTable, which defines fourteen columns and caches each
' DataColumn in a field. Each GeneralLedgerRow reads and writes its cells through those cached
' columns, and its getters turn a DBNull cell into a StrongTypingException unless the caller
' checks the matching Is...Null method first. The cached table and column references must match
' the live Tables and Columns collections, so InitVars re-reads them by name after Clone and after
' a table or relation is removed. Row change and delete notifications from the base DataTable are
' raised again as typed events that carry a GeneralLedgerRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the GeneralLedger table, filled by the PaymentPrint_PayOnlyDataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class PaymentPrint_PayOnlyDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table, kept in step with Tables("GeneralLedger") by InitVars; it
    ''' becomes Nothing when no table of that name remains.
    ''' </summary>
    Private tableGeneralLedger As GeneralLedgerDataTable

    ''' <summary>
    ''' Content visibility makes the designer serializer persist the table's contents rather than
    ''' assign this read-only property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GeneralLedger() As GeneralLedgerDataTable
        Get
            ' Returns the cached field, not a fresh lookup, so the value is only current after
            ' InitVars has run following a schema change.
            Return Me.tableGeneralLedger
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema construction in InitClass so that it is treated
        ' as one initialization step.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        ' Relation changes are routed to the same handler, although InitClass defines no
        ' relations.
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The cast relies on the base Clone returning an object of this same runtime type.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As PaymentPrint_PayOnlyDataSet = CType(MyBase.Clone, PaymentPrint_PayOnlyDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name, so renaming the table breaks the binding; a table under that
    ''' name that is not a GeneralLedgerDataTable makes the CType throw InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableGeneralLedger = CType(Me.Tables("GeneralLedger"), GeneralLedgerDataTable)
        ' With no such table the field stays Nothing and the column refresh is skipped, which
        ' leaves the GeneralLedger property returning Nothing.
        If (Not (Me.tableGeneralLedger) Is Nothing) Then
            Me.tableGeneralLedger.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions refresh the cache; Add and Refresh actions leave the cached field as it
    ''' was.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName and Namespace name the root element and namespace used when the DataSet is
        ' written to or read from XML.
        Me.DataSetName = "PaymentPrint_PayOnlyDataSet"
        Me.Namespace = "http://www.tempuri.org/PaymentPrint_PayOnly"
        Me.tableGeneralLedger = New GeneralLedgerDataTable()
        Me.Tables.Add(Me.tableGeneralLedger)
    End Sub

    ''' <summary>
    ''' One signature is shared by all four typed row events that the table raises.
    ''' </summary>
    Public Delegate Sub GeneralLedgerRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerRowChangeEvent)

    ''' <summary>
    ''' Implementing IEnumerable lets For Each run over the table directly, yielding each DataRow as
    ''' Object, which the caller casts to GeneralLedgerRow.
    ''' </summary>
    <Serializable()> Public Class GeneralLedgerDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One field per column, assigned in InitClass at construction and re-read by name in
        ''' InitVars; every typed row accessor indexes the row through these fields.
        ''' </summary>
        Private columnGLGUID As DataColumn
        Private columnGLTransactionDateTime As DataColumn
        Private columnGLAmount As DataColumn
        Private columnGLTransactionNotes As DataColumn
        Private columnGLID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnGLEntryCreatedBy As DataColumn
        Private columnGLLocationID As DataColumn
        Private columnGLPaymentTypeGUID As DataColumn
        Private columnPaymentType As DataColumn
        Private columnUserFirstname As DataColumn
        Private columnUserLastName As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnClientFirstLastName As DataColumn

        ''' <summary>
        ''' Each typed event is raised after the matching base event has run, inside the overrides
        ''' at the end of this class.
        ''' </summary>
        Public Event GeneralLedgerRowChanged As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowChanging As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowDeleted As GeneralLedgerRowChangeEventHandler
        Public Event GeneralLedgerRowDeleting As GeneralLedgerRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name is set before InitClass and before the DataSet adds the table, because the
            ' DataSet's InitVars finds the table by this name.
            Me.TableName = "GeneralLedger"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Mirrors Rows.Count; Browsable(False) hides it from property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows by position, so an index below zero or not below Count throws from the row
        ''' collection; the cast holds because rows are built by NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerRow
            Get
                Return CType(Me.Rows(index), GeneralLedgerRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows, which still includes rows marked Deleted until AcceptChanges, and
        ''' reading typed properties on such a row throws.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Without InitVars the clone's cached column fields would refer to columns of the source
        ''' table, and row accessors on the clone would index with foreign columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As GeneralLedgerDataTable = CType(MyBase.Clone, GeneralLedgerDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base DataTable calls this when it clones or copies the table, so every copy is again
        ''' a GeneralLedgerDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New GeneralLedgerDataTable()
        End Function

        ''' <summary>
        ''' Each column accessor returns its cached field, and the row class goes through these
        ''' accessors for every read and write.
        ''' </summary>
        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property GLTransactionDateTimeColumn() As DataColumn
            Get
                Return Me.columnGLTransactionDateTime
            End Get
        End Property

        Public ReadOnly Property GLAmountColumn() As DataColumn
            Get
                Return Me.columnGLAmount
            End Get
        End Property

        Public ReadOnly Property GLTransactionNotesColumn() As DataColumn
            Get
                Return Me.columnGLTransactionNotes
            End Get
        End Property

        Public ReadOnly Property GLIDColumn() As DataColumn
            Get
                Return Me.columnGLID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property GLEntryCreatedByColumn() As DataColumn
            Get
                Return Me.columnGLEntryCreatedBy
            End Get
        End Property

        Public ReadOnly Property GLLocationIDColumn() As DataColumn
            Get
                Return Me.columnGLLocationID
            End Get
        End Property

        Public ReadOnly Property GLPaymentTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnGLPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property PaymentTypeColumn() As DataColumn
            Get
                Return Me.columnPaymentType
            End Get
        End Property

        Public ReadOnly Property UserFirstnameColumn() As DataColumn
            Get
                Return Me.columnUserFirstname
            End Get
        End Property

        Public ReadOnly Property UserLastNameColumn() As DataColumn
            Get
                Return Me.columnUserLastName
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        ''' <summary>
        ''' The row must come from NewGeneralLedgerRow on this same table and must not already be
        ''' attached; otherwise Rows.Add throws.
        ''' </summary>
        Public Overloads Sub AddGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow builds the row through NewRowFromBuilder, so the cast succeeds; the row stays
        ''' detached until added, and every cell starts as DBNull because no column sets a
        ''' DefaultValue.
        ''' </summary>
        Public Function NewGeneralLedgerRow() As GeneralLedgerRow
            Return CType(Me.NewRow(), GeneralLedgerRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright rather than leaving it in the Deleted state that
        ''' Delete would produce.
        ''' </summary>
        Public Sub RemoveGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The base DataTable calls this for every new row, which is what makes every row in this
        ''' table a GeneralLedgerRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GeneralLedgerRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it creates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerRow)
        End Function

        ''' <summary>
        ''' A column missing from Columns leaves its field Nothing, and any row accessor for that
        ''' column then fails when it indexes the row.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnGLTransactionDateTime = MyBase.Columns("GLTransactionDateTime")
            Me.columnGLAmount = MyBase.Columns("GLAmount")
            Me.columnGLTransactionNotes = MyBase.Columns("GLTransactionNotes")
            Me.columnGLID = MyBase.Columns("GLID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnGLEntryCreatedBy = MyBase.Columns("GLEntryCreatedBy")
            Me.columnGLLocationID = MyBase.Columns("GLLocationID")
            Me.columnGLPaymentTypeGUID = MyBase.Columns("GLPaymentTypeGUID")
            Me.columnPaymentType = MyBase.Columns("PaymentType")
            Me.columnUserFirstname = MyBase.Columns("UserFirstname")
            Me.columnUserLastName = MyBase.Columns("UserLastName")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
        End Sub

        ''' <summary>
        ''' The order of the Add calls fixes the ordinals, GLGUID at 0 through ClientFirstLastName
        ''' at 13; no primary key, unique constraint or AllowDBNull restriction is set, so duplicate
        ''' or missing values are accepted.
        ''' </summary>
        Private Sub InitClass()
            ' No Caption is set here or for GLID, so those captions default to the column names.
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnGLGUID)
            Me.columnGLTransactionDateTime = New DataColumn("GLTransactionDateTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnGLTransactionDateTime.Caption = "GL Transaction Date Time"
            Me.Columns.Add(Me.columnGLTransactionDateTime)
            ' GLAmount is stored as Decimal, so reads return exactly the Decimal value that was
            ' stored, with no floating-point rounding.
            Me.columnGLAmount = New DataColumn("GLAmount", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnGLAmount.Caption = "GL Amount"
            Me.Columns.Add(Me.columnGLAmount)
            Me.columnGLTransactionNotes = New DataColumn("GLTransactionNotes", GetType(System.String), Nothing, MappingType.Element)
            Me.columnGLTransactionNotes.Caption = "GL Transaction Notes"
            Me.Columns.Add(Me.columnGLTransactionNotes)
            Me.columnGLID = New DataColumn("GLID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnGLID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            Me.Columns.Add(Me.columnClientGUID)
            Me.columnGLEntryCreatedBy = New DataColumn("GLEntryCreatedBy", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLEntryCreatedBy.Caption = "GL Entry Created By"
            Me.Columns.Add(Me.columnGLEntryCreatedBy)
            Me.columnGLLocationID = New DataColumn("GLLocationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnGLLocationID.Caption = "GL Location ID"
            Me.Columns.Add(Me.columnGLLocationID)
            Me.columnGLPaymentTypeGUID = New DataColumn("GLPaymentTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnGLPaymentTypeGUID.Caption = "GL Payment Type GUID"
            Me.Columns.Add(Me.columnGLPaymentTypeGUID)
            Me.columnPaymentType = New DataColumn("PaymentType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPaymentType.Caption = "Payment Type"
            Me.Columns.Add(Me.columnPaymentType)
            Me.columnUserFirstname = New DataColumn("UserFirstname", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserFirstname.Caption = "User Firstname"
            Me.Columns.Add(Me.columnUserFirstname)
            Me.columnUserLastName = New DataColumn("UserLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserLastName.Caption = "User Last Name"
            Me.Columns.Add(Me.columnUserLastName)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            Me.Columns.Add(Me.columnFriendlyClientID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            Me.Columns.Add(Me.columnClientFirstLastName)
        End Sub

        ''' <summary>
        ''' The base handler runs first, so subscribers to the untyped RowChanged event see the
        ''' change before GeneralLedgerRowChanged subscribers do.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GeneralLedgerRowChanged(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception thrown by a GeneralLedgerRowChanging handler escapes this override and
        ''' aborts the pending change, just as a throwing base RowChanging handler would.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GeneralLedgerRowChanging(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        ''' <summary>
        ''' By this point e.Row is in the Deleted state, so handlers must read its values through
        ''' DataRowVersion.Original rather than the typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GeneralLedgerRowDeleted(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub

        ''' <summary>
        ''' At this point the row is not yet deleted, so handlers can still read it through the
        ''' typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GeneralLedgerRowDeleting(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Every typed property indexes the row with a column taken from the owning table's cached
    ''' fields, so those fields must be current for the row to work.
    ''' </summary>
    Public Class GeneralLedgerRow
        Inherits DataRow
        ''' <summary>
        ''' Captured once at construction; a DataRow never moves to another table, so this reference
        ''' stays its owner.
        ''' </summary>
        Private tableGeneralLedger As GeneralLedgerDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds when the row is built by GeneralLedgerDataTable.NewRowFromBuilder,
            ' the only caller shown.
            Me.tableGeneralLedger = CType(Me.Table, GeneralLedgerDataTable)
        End Sub

        ''' <summary>
        ''' Each getter follows one pattern: for example, a fresh row from NewGeneralLedgerRow holds
        ''' DBNull here, the CType fails, and the InvalidCastException is rethrown as a
        ''' StrongTypingException, so call IsGLGUIDNull first.
        ''' </summary>
        Public Property GLGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    ' Any InvalidCastException from the cast is reported with this DBNull message
                    ' and kept as the inner exception.
                    Throw New StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.GLGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Compares the current cell value with DBNull without throwing, so it is the guard to call
        ''' before the getter.
        ''' </summary>
        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLGUIDColumn)
        End Function

        ''' <summary>
        ''' Guid is a value type, so the setter cannot express a missing value; this stores DBNull
        ''' directly.
        ''' </summary>
        Public Sub SetGLGUIDNull()
            Me(Me.tableGeneralLedger.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date is a value type, so a null date can only be stored through
        ''' SetGLTransactionDateTimeNull and detected with IsGLTransactionDateTimeNull.
        ''' </summary>
        Public Property GLTransactionDateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLTransactionDateTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionDateTimeColumn)
        End Function

        Public Sub SetGLTransactionDateTimeNull()
            Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same get and set pattern for the Decimal amount; a row whose amount was never set throws
        ''' on read.
        ''' </summary>
        Public Property GLAmount() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLAmountColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLAmount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableGeneralLedger.GLAmountColumn) = value
            End Set
        End Property

        Public Function IsGLAmountNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAmountColumn)
        End Function

        Public Sub SetGLAmountNull()
            Me(Me.tableGeneralLedger.GLAmountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String getter; a DBNull cell still throws rather than returning Nothing, so callers
        ''' check IsGLTransactionNotesNull first.
        ''' </summary>
        Public Property GLTransactionNotes() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionNotesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLTransactionNotes because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionNotesNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionNotesColumn)
        End Function

        Public Sub SetGLTransactionNotesNull()
            Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Integer accessor; a row whose GLID was never assigned holds DBNull and throws here.
        ''' </summary>
        Public Property GLID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLIDColumn) = value
            End Set
        End Property

        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLIDColumn)
        End Function

        Public Sub SetGLIDNull()
            Me(Me.tableGeneralLedger.GLIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same Guid pattern as GLGUID, applied to the ClientGUID column.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableGeneralLedger.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Integer accessor for the GLEntryCreatedBy column, with the same DBNull guard through
        ''' IsGLEntryCreatedByNull.
        ''' </summary>
        Public Property GLEntryCreatedBy() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLEntryCreatedByColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLEntryCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = value
            End Set
        End Property

        Public Function IsGLEntryCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLEntryCreatedByColumn)
        End Function

        Public Sub SetGLEntryCreatedByNull()
            Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Integer accessor for the GLLocationID column, guarded by IsGLLocationIDNull.
        ''' </summary>
        Public Property GLLocationID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLLocationIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLLocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLLocationIDColumn) = value
            End Set
        End Property

        Public Function IsGLLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLLocationIDColumn)
        End Function

        Public Sub SetGLLocationIDNull()
            Me(Me.tableGeneralLedger.GLLocationIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guid accessor for the GLPaymentTypeGUID column; this column and PaymentType are
        ''' separate, and nothing here keeps them consistent.
        ''' </summary>
        Public Property GLPaymentTypeGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GLPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn)
        End Function

        Public Sub SetGLPaymentTypeGUIDNull()
            Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String accessor for the PaymentType column, with the same DBNull behaviour as the other
        ''' string columns.
        ''' </summary>
        Public Property PaymentType() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.PaymentTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PaymentType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.PaymentTypeColumn) = value
            End Set
        End Property

        Public Function IsPaymentTypeNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.PaymentTypeColumn)
        End Function

        Public Sub SetPaymentTypeNull()
            Me(Me.tableGeneralLedger.PaymentTypeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String accessor for UserFirstname; setting it does not change UserLastName or any other
        ''' column.
        ''' </summary>
        Public Property UserFirstname() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.UserFirstnameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserFirstname because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.UserFirstnameColumn) = value
            End Set
        End Property

        Public Function IsUserFirstnameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.UserFirstnameColumn)
        End Function

        Public Sub SetUserFirstnameNull()
            Me(Me.tableGeneralLedger.UserFirstnameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String accessor for UserLastName, guarded by IsUserLastNameNull.
        ''' </summary>
        Public Property UserLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.UserLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.UserLastNameColumn) = value
            End Set
        End Property

        Public Function IsUserLastNameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.UserLastNameColumn)
        End Function

        Public Sub SetUserLastNameNull()
            Me(Me.tableGeneralLedger.UserLastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' FriendlyClientID is stored as String, separately from the ClientGUID column.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableGeneralLedger.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String accessor for ClientFirstLastName, stored as a single column that is not built
        ''' from other columns here.
        ''' </summary>
        Public Property ClientFirstLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableGeneralLedger.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and the action for the four table events; both values are set once in
    ''' the constructor and exposed read-only.
    ''' </summary>
    Public Class GeneralLedgerRowChangeEvent
        Inherits EventArgs
        Private eventRow As GeneralLedgerRow
        ''' <summary>
        ''' Holds the DataRowAction passed through from the base event, such as Add, Change, Delete
        ''' or Commit.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The table overrides build this with CType(e.Row, GeneralLedgerRow), so Row is the same
        ''' object as the base event's row.
        ''' </summary>
        Public Sub New(ByVal row As GeneralLedgerRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GeneralLedgerRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
