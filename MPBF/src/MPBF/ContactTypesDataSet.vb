' A typed ADO.NET DataSet holding one table of contact types, where each row pairs an
' auto-numbered integer key with a text label of at most 50 characters. The outer class creates or
' rebinds the table. The nested table class defines the two columns and the primary key, and
' re-raises the base row events in typed form. The row class reads and writes its columns through
' the table's cached DataColumn fields. Those cached fields are the state the three classes share:
' after cloning, deserializing or removing a table they must be looked up again by name, which is
' the job of the InitVars methods.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class ContactTypesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table held in Tables; the ContactTypes property returns it directly,
    ''' so it has to be rebound whenever the collection's contents are replaced.
    ''' </summary>
    Private tableContactTypes As ContactTypesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ContactTypes() As ContactTypesDataTable
        Get
            Return Me.tableContactTypes
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build so the table is added as one batch. The
    ''' collection handlers are attached after the table exists, and they only respond to removals.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization path. Passing False to the base constructor leaves schema building to this
    ''' class. For binary format the base has already restored the tables, so only the DataSet's own
    ''' field is rebound; the table's column fields are bound by the table's deserialization
    ''' constructor. For other formats InitClass builds a fresh schema and GetSerializationData then
    ''' loads the serialized content into it.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Called by the base DataSet when it needs this derived schema; it rebuilds the table inside
    ''' the same BeginInit/EndInit pair as the public constructor.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone copies the schema into a new ContactTypesDataSet whose cached fields are not
    ''' yet bound, so InitVars looks the table and its columns up by name before the clone is
    ''' returned.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ContactTypesDataSet = CType(MyBase.Clone, ContactTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and for relations stops the designer from persisting these collections,
    ''' because InitClass recreates them in every constructor.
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
    ''' Looks the table up by the name "ContactTypes". If no table has that name the field becomes
    ''' Nothing and column binding is skipped. With initTable True the table's own column fields are
    ''' rebound as well.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableContactTypes = CType(MyBase.Tables("ContactTypes"), ContactTypesDataTable)
        If (initTable = True) AndAlso (Not (Me.tableContactTypes) Is Nothing) Then
            Me.tableContactTypes.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals cause a rebind. After a table or relation is removed the cached field may
    ''' point at a table that is no longer in the set, and InitVars resets it, to Nothing if the
    ''' contact types table itself was removed.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSet name and XML namespace used when writing XML, then creates the only table
    ''' and adds it. The field is assigned before the Add call, so the property works as soon as
    ''' this returns.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ContactTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/ContactTypes"
        Me.tableContactTypes = New ContactTypesDataTable()
        MyBase.Tables.Add(Me.tableContactTypes)
    End Sub
    Public Delegate Sub ContactTypesRowChangeEventHandler(ByVal sender As Object, ByVal e As ContactTypesRowChangeEvent)

    ''' <summary>
    ''' InitClass defines the columns on the parameterless path; InitVars rebinds the same fields by
    ''' name on the clone and deserialization paths.
    ''' </summary>
    <Serializable()> Public Class ContactTypesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnContactTypeID As DataColumn
        Private columnContactType As DataColumn

        Public Event ContactTypesRowChanged As ContactTypesRowChangeEventHandler
        Public Event ContactTypesRowChanging As ContactTypesRowChangeEventHandler
        Public Event ContactTypesRowDeleted As ContactTypesRowChangeEventHandler
        Public Event ContactTypesRowDeleting As ContactTypesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ContactTypes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, so only the cached
        ''' column fields need binding here.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position. An index outside 0 to Count - 1 throws from the
        ''' Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ContactTypesRow
            Get
                Return CType(Me.Rows(index), ContactTypesRow)
            End Get
        End Property

        Public ReadOnly Property ContactTypeIDColumn() As DataColumn
            Get
                Return Me.columnContactTypeID
            End Get
        End Property

        Public ReadOnly Property ContactTypeColumn() As DataColumn
            Get
                Return Me.columnContactType
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ContactTypesDataTable = CType(MyBase.Clone, ContactTypesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddContactTypesRow(ByVal row As ContactTypesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Rows.Find searches on the primary key set in InitClass, which is the single ID column,
        ''' so the key array holds one value. It returns Nothing when no row has that ID.
        ''' </summary>
        Public Function FindByContactTypeID(ByVal contactTypeID As Integer) As ContactTypesRow
            Return CType(Me.Rows.Find(New Object() {contactTypeID}), ContactTypesRow)
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a ContactTypesRow that is not
        ''' yet in the table; pass it to AddContactTypesRow to insert it.
        ''' </summary>
        Public Function NewContactTypesRow() As ContactTypesRow
            Return CType(Me.NewRow, ContactTypesRow)
        End Function

        Public Sub RemoveContactTypesRow(ByVal row As ContactTypesRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ContactTypesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ContactTypesRow)
        End Function

        ''' <summary>
        ''' Finds the columns by name; a column that is missing leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnContactTypeID = MyBase.Columns("ContactTypeID")
            Me.columnContactType = MyBase.Columns("ContactType")
        End Sub

        Private Sub InitClass()
            Me.columnContactTypeID = New DataColumn("ContactTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnContactTypeID.AllowDBNull = False
            Me.columnContactTypeID.AutoIncrement = True
            ' A seed and a step of -1 number locally added rows -1, -2, -3 and so on, which keeps
            ' new keys negative and apart from any positive IDs loaded into the table.
            Me.columnContactTypeID.AutoIncrementSeed = -1
            Me.columnContactTypeID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnContactTypeID)
            Me.columnContactType = New DataColumn("ContactType", GetType(System.String), Nothing, MappingType.Element)
            ' Assigning a string longer than 50 characters to this column throws instead of being
            ' truncated.
            Me.columnContactType.MaxLength = 50
            MyBase.Columns.Add(Me.columnContactType)
            ' The primary key enforces unique, non-null IDs and is what Rows.Find searches.
            Me.PrimaryKey = New DataColumn() {Me.columnContactTypeID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers see the change before the
        ''' typed event, which wraps the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ContactTypesRowChanged(Me, New ContactTypesRowChangeEvent(CType(e.Row, ContactTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ContactTypesRowChanging(Me, New ContactTypesRowChangeEvent(CType(e.Row, ContactTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ContactTypesRowDeleted(Me, New ContactTypesRowChangeEvent(CType(e.Row, ContactTypesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ContactTypesRowDeleting(Me, New ContactTypesRowChangeEvent(CType(e.Row, ContactTypesRow), e.Action))
        End Sub
    End Class

    Public Class ContactTypesRow
        Inherits DataRow
        ''' <summary>
        ''' Cached owning table, so each property reaches its column field without casting Me.Table
        ''' every time.
        ''' </summary>
        Private tableContactTypes As ContactTypesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableContactTypes = CType(Me.Table, ContactTypesDataTable)
        End Sub

        ''' <summary>
        ''' There is no DBNull guard here because the column disallows nulls and fills itself by
        ''' auto-increment.
        ''' </summary>
        Public Property ContactTypeID() As Integer
            Get
                Return CType(Me(Me.tableContactTypes.ContactTypeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableContactTypes.ContactTypeIDColumn) = value
            End Set
        End Property

        Public Function IsContactTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableContactTypes.ContactTypeIDColumn)
        End Function

        Public Sub SetContactTypeIDNull()
            Me(Me.tableContactTypes.ContactTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Casting DBNull to String raises InvalidCastException, which is rethrown as
        ''' StrongTypingException; call IsContactTypeNull first when the label may be unset.
        ''' </summary>
        Public Property ContactType() As String
            Get
                Try
                    Return CType(Me(Me.tableContactTypes.ContactTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableContactTypes.ContactTypeColumn) = value
            End Set
        End Property

        Public Function IsContactTypeNull() As Boolean
            Return Me.IsNull(Me.tableContactTypes.ContactTypeColumn)
        End Function

        Public Sub SetContactTypeNull()
            Me(Me.tableContactTypes.ContactTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row together with the DataRowAction reported by the base event, such as
    ''' Add, Change or Delete.
    ''' </summary>
    Public Class ContactTypesRowChangeEvent
        Inherits EventArgs
        Private eventRow As ContactTypesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ContactTypesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ContactTypesRow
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
