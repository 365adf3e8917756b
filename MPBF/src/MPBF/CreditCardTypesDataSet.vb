Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class CreditCardTypesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Points at this set's CreditCardTypes table; InitVars resets it, and it becomes Nothing if
    ''' that table is removed from the set.
    ''' </summary>
    Private tableCreditCardTypes As CreditCardTypesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property CreditCardTypes() As CreditCardTypesDataTable
        Get
            Return Me.tableCreditCardTypes
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass has added the table, so the initial add
        ' is not seen; later table or relation removals make SchemaChanged re-bind.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Passing False stops the base from building the schema, leaving this constructor to choose
    ''' between the binary and the other path.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' The base has already restored the tables from the binary stream, and the table's own
            ' deserialization constructor has bound its column fields, so only the set's field is
            ' re-bound.
            Me.InitVars(False)
        Else
            ' The schema has to exist first so that GetSerializationData has columns to load the
            ' serialized data into.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Builds the same schema as the public constructor, wrapped in BeginInit and EndInit in the
    ''' same way.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The copy produced by the base holds its own table objects; without InitVars its
    ''' CreditCardTypes property would not return the copy's table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As CreditCardTypesDataSet = CType(MyBase.Clone, CreditCardTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Both ShouldSerialize overrides return False, so designer serialization writes the table
    ''' through the CreditCardTypes property, marked for content serialization, and not through the
    ''' raw Tables and Relations collections.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' The table is found by name: a missing table leaves the field Nothing and skips column
    ''' binding, and a table of that name but another type makes the cast throw. The parameterless
    ''' overload passes True so that the column fields are refreshed as well.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCreditCardTypes = CType(MyBase.Tables("CreditCardTypes"), CreditCardTypesDataTable)
        If (initTable = True) AndAlso (Not (Me.tableCreditCardTypes) Is Nothing) Then
            Me.tableCreditCardTypes.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only CollectionChangeAction.Remove is handled; adding a table leaves the cached reference as
    ''' it was.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the set, sets its XML namespace and adds one freshly built, empty CreditCardTypes
    ''' table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "CreditCardTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/CreditCardTypes"
        Me.tableCreditCardTypes = New CreditCardTypesDataTable()
        MyBase.Tables.Add(Me.tableCreditCardTypes)
    End Sub
    ''' <summary>
    ''' Signature used by the four typed row events declared on the table.
    ''' </summary>
    Public Delegate Sub CreditCardTypesRowChangeEventHandler(ByVal sender As Object, ByVal e As CreditCardTypesRowChangeEvent)

    ''' <summary>
    ''' Typed table whose rows are CreditCardTypesRow objects, because NewRowFromBuilder and
    ''' GetRowType make the base class create and report that row type.
    ''' </summary>
    <Serializable()> Public Class CreditCardTypesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Every accessor in CreditCardTypesRow goes through these four references; they must match
        ''' the columns actually in Columns, which InitVars ensures by looking each one up by name.
        ''' </summary>
        Private columnCreditCardTypeID As DataColumn
        Private columnCreditCard As DataColumn
        Private columnCreditCard_CardPrefix As DataColumn
        Private columnMerchantID As DataColumn

        Public Event CreditCardTypesRowChanged As CreditCardTypesRowChangeEventHandler
        Public Event CreditCardTypesRowChanging As CreditCardTypesRowChangeEventHandler
        Public Event CreditCardTypesRowDeleted As CreditCardTypesRowChangeEventHandler
        Public Event CreditCardTypesRowDeleting As CreditCardTypesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "CreditCardTypes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from the stream, and InitVars then binds the
        ''' cached fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Equals Rows.Count, which includes rows marked deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Takes a position in Rows, not a CreditCardTypeID; an out-of-range position throws from
        ''' the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CreditCardTypesRow
            Get
                Return CType(Me.Rows(index), CreditCardTypesRow)
            End Get
        End Property

        Public ReadOnly Property CreditCardTypeIDColumn() As DataColumn
            Get
                Return Me.columnCreditCardTypeID
            End Get
        End Property

        Public ReadOnly Property CreditCardColumn() As DataColumn
            Get
                Return Me.columnCreditCard
            End Get
        End Property

        Public ReadOnly Property CreditCard_CardPrefixColumn() As DataColumn
            Get
                Return Me.columnCreditCard_CardPrefix
            End Get
        End Property

        Public ReadOnly Property MerchantIDColumn() As DataColumn
            Get
                Return Me.columnMerchantID
            End Get
        End Property

        ''' <summary>
        ''' For Each walks Rows in positional order; the items are CreditCardTypesRow objects typed
        ''' as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As CreditCardTypesDataTable = CType(MyBase.Clone, CreditCardTypesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Meant for rows from NewCreditCardTypesRow. Adding a row whose ID already exists breaks
        ''' the primary key and throws, and so does adding a row already in a table.
        ''' </summary>
        Public Overloads Sub AddCreditCardTypesRow(ByVal row As CreditCardTypesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches the primary key set in InitClass and returns Nothing when no row has that ID.
        ''' </summary>
        Public Function FindByCreditCardTypeID(ByVal creditCardTypeID As Integer) As CreditCardTypesRow
            Return CType(Me.Rows.Find(New Object() {creditCardTypeID}), CreditCardTypesRow)
        End Function

        ''' <summary>
        ''' The new row is detached and joins the table only through AddCreditCardTypesRow.
        ''' </summary>
        Public Function NewCreditCardTypesRow() As CreditCardTypesRow
            Return CType(Me.NewRow, CreditCardTypesRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it deleted, so no pending
        ''' deletion is left for change tracking; the row's own Delete keeps one.
        ''' </summary>
        Public Sub RemoveCreditCardTypesRow(ByVal row As CreditCardTypesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The base calls this for each row it creates, which is what makes the casts to
        ''' CreditCardTypesRow in this file hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CreditCardTypesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CreditCardTypesRow)
        End Function

        ''' <summary>
        ''' Re-binds the column fields by name after Clone or deserialization, where the column
        ''' objects are new.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnCreditCardTypeID = MyBase.Columns("CreditCardTypeID")
            Me.columnCreditCard = MyBase.Columns("CreditCard")
            Me.columnCreditCard_CardPrefix = MyBase.Columns("CreditCard_CardPrefix")
            Me.columnMerchantID = MyBase.Columns("MerchantID")
        End Sub

        Private Sub InitClass()
            Me.columnCreditCardTypeID = New DataColumn("CreditCardTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnCreditCardTypeID.AllowDBNull = False
            Me.columnCreditCardTypeID.AutoIncrement = True
            Me.columnCreditCardTypeID.AutoIncrementSeed = -1
            Me.columnCreditCardTypeID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnCreditCardTypeID)
            Me.columnCreditCard = New DataColumn("CreditCard", GetType(System.String), Nothing, MappingType.Element)
            ' Card name and prefix allow at most 20 characters each; a longer string is rejected
            ' with an ArgumentException when assigned.
            Me.columnCreditCard.MaxLength = 20
            MyBase.Columns.Add(Me.columnCreditCard)
            Me.columnCreditCard_CardPrefix = New DataColumn("CreditCard_CardPrefix", GetType(System.String), Nothing, MappingType.Element)
            Me.columnCreditCard_CardPrefix.MaxLength = 20
            MyBase.Columns.Add(Me.columnCreditCard_CardPrefix)
            Me.columnMerchantID = New DataColumn("MerchantID", GetType(System.String), Nothing, MappingType.Element)
            ' The merchant ID allows up to 50 characters, with the same rejection of longer
            ' strings.
            Me.columnMerchantID.MaxLength = 50
            MyBase.Columns.Add(Me.columnMerchantID)
            ' The primary key makes CreditCardTypeID unique and is what FindByCreditCardTypeID
            ' searches.
            Me.PrimaryKey = New DataColumn() {Me.columnCreditCardTypeID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so plain RowChanged subscribers hear of the change before
        ''' the typed event; the three overrides below keep that order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CreditCardTypesRowChanged(Me, New CreditCardTypesRowChangeEvent(CType(e.Row, CreditCardTypesRow), e.Action))
        End Sub

        ''' <summary>
        ''' The Changing and Deleting variants fire before the base applies the change, and Changed
        ''' and Deleted fire after; each typed event mirrors its base counterpart.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CreditCardTypesRowChanging(Me, New CreditCardTypesRowChangeEvent(CType(e.Row, CreditCardTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CreditCardTypesRowDeleted(Me, New CreditCardTypesRowChangeEvent(CType(e.Row, CreditCardTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CreditCardTypesRowDeleting(Me, New CreditCardTypesRowChangeEvent(CType(e.Row, CreditCardTypesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed wrapper over a DataRow; each accessor reads or writes through a column object cached
    ''' by the owning table.
    ''' </summary>
    Public Class CreditCardTypesRow
        Inherits DataRow
        Private tableCreditCardTypes As CreditCardTypesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cast once here, so each accessor can reach its column objects
            ' without casting again.
            Me.tableCreditCardTypes = CType(Me.Table, CreditCardTypesDataTable)
        End Sub

        ''' <summary>
        ''' This getter has no DBNull handling, unlike the string getters below; its column is
        ''' declared non-null.
        ''' </summary>
        Public Property CreditCardTypeID() As Integer
            Get
                Return CType(Me(Me.tableCreditCardTypes.CreditCardTypeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCreditCardTypes.CreditCardTypeIDColumn) = value
            End Set
        End Property

        Public Function IsCreditCardTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableCreditCardTypes.CreditCardTypeIDColumn)
        End Function

        Public Sub SetCreditCardTypeIDNull()
            Me(Me.tableCreditCardTypes.CreditCardTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull value makes CType throw InvalidCastException, which is re-thrown as
        ''' StrongTypingException; call IsCreditCardNull first to avoid it.
        ''' </summary>
        Public Property CreditCard() As String
            Get
                Try
                    Return CType(Me(Me.tableCreditCardTypes.CreditCardColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CreditCard because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCreditCardTypes.CreditCardColumn) = value
            End Set
        End Property

        Public Function IsCreditCardNull() As Boolean
            Return Me.IsNull(Me.tableCreditCardTypes.CreditCardColumn)
        End Function

        Public Sub SetCreditCardNull()
            Me(Me.tableCreditCardTypes.CreditCardColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For example, after SetCreditCard_CardPrefixNull, IsCreditCard_CardPrefixNull returns
        ''' True and this getter throws StrongTypingException.
        ''' </summary>
        Public Property CreditCard_CardPrefix() As String
            Get
                Try
                    Return CType(Me(Me.tableCreditCardTypes.CreditCard_CardPrefixColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CreditCard_CardPrefix because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCreditCardTypes.CreditCard_CardPrefixColumn) = value
            End Set
        End Property

        Public Function IsCreditCard_CardPrefixNull() As Boolean
            Return Me.IsNull(Me.tableCreditCardTypes.CreditCard_CardPrefixColumn)
        End Function

        Public Sub SetCreditCard_CardPrefixNull()
            Me(Me.tableCreditCardTypes.CreditCard_CardPrefixColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The merchant ID is stored as text of up to 50 characters and may be DBNull, so check
        ''' IsMerchantIDNull before reading it.
        ''' </summary>
        Public Property MerchantID() As String
            Get
                Try
                    Return CType(Me(Me.tableCreditCardTypes.MerchantIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MerchantID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCreditCardTypes.MerchantIDColumn) = value
            End Set
        End Property

        Public Function IsMerchantIDNull() As Boolean
            Return Me.IsNull(Me.tableCreditCardTypes.MerchantIDColumn)
        End Function

        Public Sub SetMerchantIDNull()
            Me(Me.tableCreditCardTypes.MerchantIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the affected row and the DataRowAction taken from the
    ''' base event, for example Change or Delete.
    ''' </summary>
    Public Class CreditCardTypesRowChangeEvent
        Inherits EventArgs
        Private eventRow As CreditCardTypesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As CreditCardTypesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CreditCardTypesRow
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
