' A serializable typed DataSet holding one FoodCategory table of three length-limited string
' columns, category ID, category name and group ID, keyed on the category ID. Construction builds
' the table in InitClass, binary deserialization instead rebinds the cached table field, and Clone
' and the SchemaChanged handler call InitVars so cached table and column fields track the
' instances the set actually holds. The table adds typed creation, key lookup, removal, indexing
' and enumeration, and raises typed change events carrying the row and its DataRowAction. Rows
' read and write each column through the table's column properties, with per-column DBNull checks
' and setters.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class FoodCategoryDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table held in Tables: set by InitClass, and re-read by InitVars
    ''' after Clone, binary deserialization or the removal of a table or relation.
    ''' </summary>
    Private tableFoodCategory As FoodCategoryDataTable

    ''' <summary>
    ''' Tells designers to serialize the table's contents instead of assigning the property, which
    ''' has no setter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FoodCategory() As FoodCategoryDataTable
        Get
            Return Me.tableFoodCategory
        End Get
    End Property

    ''' <summary>
    ''' The CollectionChanged handlers route later schema changes to SchemaChanged, which re-reads
    ''' tableFoodCategory when a table or relation is removed.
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
    ''' Passing False keeps the base constructor from building a schema of its own. For binary data
    ''' the tables come back through the base class, so only the table field is rebound, and
    ''' InitVars(False) leaves column binding to the table's own serialization constructor. Other
    ''' formats get a fresh schema from InitClass, which GetSerializationData then fills.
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
    ''' Called by the base DataSet to build the typed schema on an instance; it repeats the public
    ''' constructor's setup but attaches no SchemaChanged handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new FoodCategoryDataSet; InitVars() passes True, so
    ''' the cached table field and the table's column fields both point at the copy.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As FoodCategoryDataSet = CType(MyBase.Clone, FoodCategoryDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Both return False so designer code generation leaves Tables and Relations alone, since
    ''' InitClass already creates them.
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
    ''' Looks the table up by name. If none is left, the field becomes Nothing and column binding is
    ''' skipped; if a plain DataTable named FoodCategory has taken its place, the cast throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableFoodCategory = CType(MyBase.Tables("FoodCategory"), FoodCategoryDataTable)
        If (initTable = True) AndAlso (Not (Me.tableFoodCategory) Is Nothing) Then
            Me.tableFoodCategory.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals matter, because after one the cached field may refer to a table no longer in
    ''' the set; additions leave it valid.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace identify the set when it is written or read as XML; the table is
    ''' created and added here, so a new set starts with it.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "FoodCategoryDataSet"
        Me.Namespace = "http://www.tempuri.org/FoodCategory"
        Me.tableFoodCategory = New FoodCategoryDataTable()
        MyBase.Tables.Add(Me.tableFoodCategory)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events of FoodCategoryDataTable.
    ''' </summary>
    Public Delegate Sub FoodCategoryRowChangeEventHandler(ByVal sender As Object, ByVal e As FoodCategoryRowChangeEvent)

    <Serializable()> Public Class FoodCategoryDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Set by InitClass for a new table and re-read by InitVars after Clone or deserialization;
        ''' every typed column property and FoodCategoryRow accessor goes through them.
        ''' </summary>
        Private columnFoodCategoryID As DataColumn
        Private columnFoodCategory As DataColumn
        Private columnFoodGroupID As DataColumn

        Public Event FoodCategoryRowChanged As FoodCategoryRowChangeEventHandler
        Public Event FoodCategoryRowChanging As FoodCategoryRowChangeEventHandler
        Public Event FoodCategoryRowDeleted As FoodCategoryRowChangeEventHandler
        Public Event FoodCategoryRowDeleting As FoodCategoryRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "FoodCategory"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the table's columns and rows from info; InitVars then
        ''' binds the fields to them by name.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As FoodCategoryRow
            Get
                Return CType(Me.Rows(index), FoodCategoryRow)
            End Get
        End Property

        Public ReadOnly Property FoodCategoryIDColumn() As DataColumn
            Get
                Return Me.columnFoodCategoryID
            End Get
        End Property

        Public ReadOnly Property FoodCategoryColumn() As DataColumn
            Get
                Return Me.columnFoodCategory
            End Get
        End Property

        Public ReadOnly Property FoodGroupIDColumn() As DataColumn
            Get
                Return Me.columnFoodGroupID
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As FoodCategoryDataTable = CType(MyBase.Clone, FoodCategoryDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddFoodCategoryRow(ByVal row As FoodCategoryRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Relies on the primary key from InitClass. For example, with rows "A1" and "B2", looking
        ''' up "A1" returns the first row and "C3" returns Nothing.
        ''' </summary>
        Public Function FindByFoodCategoryID(ByVal foodCategoryID As String) As FoodCategoryRow
            Return CType(Me.Rows.Find(New Object() {foodCategoryID}), FoodCategoryRow)
        End Function

        Public Function NewFoodCategoryRow() As FoodCategoryRow
            Return CType(Me.NewRow, FoodCategoryRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so it leaves no
        ''' pending deletion in GetChanges; the row's own Delete records one.
        ''' </summary>
        Public Sub RemoveFoodCategoryRow(ByVal row As FoodCategoryRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FoodCategoryRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(FoodCategoryRow)
        End Function

        Friend Sub InitVars()
            Me.columnFoodCategoryID = MyBase.Columns("FoodCategoryID")
            Me.columnFoodCategory = MyBase.Columns("FoodCategory")
            Me.columnFoodGroupID = MyBase.Columns("FoodGroupID")
        End Sub

        ''' <summary>
        ''' MaxLength is checked when a value is set: a FoodCategoryID over 4 characters, a
        ''' FoodCategory over 50 or a FoodGroupID over 2 throws an ArgumentException, so "AB" fits
        ''' FoodGroupID but "ABC" does not. FoodCategoryID must have a value and, as the primary
        ''' key, be unique across rows.
        ''' </summary>
        Private Sub InitClass()
            Me.columnFoodCategoryID = New DataColumn("FoodCategoryID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFoodCategoryID.AllowDBNull = False
            Me.columnFoodCategoryID.MaxLength = 4
            MyBase.Columns.Add(Me.columnFoodCategoryID)
            Me.columnFoodCategory = New DataColumn("FoodCategory", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFoodCategory.MaxLength = 50
            MyBase.Columns.Add(Me.columnFoodCategory)
            Me.columnFoodGroupID = New DataColumn("FoodGroupID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFoodGroupID.MaxLength = 2
            MyBase.Columns.Add(Me.columnFoodGroupID)
            Me.PrimaryKey = New DataColumn() {Me.columnFoodCategoryID}
        End Sub

        ''' <summary>
        ''' Base RowChanged handlers run before FoodCategoryRowChanged handlers, and both see the
        ''' same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FoodCategoryRowChanged(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FoodCategoryRowChanging(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already Deleted here, so handlers must read its Original version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FoodCategoryRowDeleted(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FoodCategoryRowDeleting(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub
    End Class

    Public Class FoodCategoryRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cast once in the constructor so the properties reach typed column
        ''' objects without casting Table each time.
        ''' </summary>
        Private tableFoodCategory As FoodCategoryDataTable

        ''' <summary>
        ''' Called from NewRowFromBuilder; the base constructor has already attached the row to its
        ''' table, so Me.Table is set when it is cast.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableFoodCategory = CType(Me.Table, FoodCategoryDataTable)
        End Sub

        Public Property FoodCategoryID() As String
            Get
                Return CType(Me(Me.tableFoodCategory.FoodCategoryIDColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableFoodCategory.FoodCategoryIDColumn) = value
            End Set
        End Property

        Public Function IsFoodCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableFoodCategory.FoodCategoryIDColumn)
        End Function

        Public Sub SetFoodCategoryIDNull()
            Me(Me.tableFoodCategory.FoodCategoryIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull value makes the String cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original as inner exception; check IsFoodCategoryNull
        ''' first to avoid it.
        ''' </summary>
        Public Property FoodCategory() As String
            Get
                Try
                    Return CType(Me(Me.tableFoodCategory.FoodCategoryColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodCategory because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableFoodCategory.FoodCategoryColumn) = value
            End Set
        End Property

        Public Function IsFoodCategoryNull() As Boolean
            Return Me.IsNull(Me.tableFoodCategory.FoodCategoryColumn)
        End Function

        Public Sub SetFoodCategoryNull()
            Me(Me.tableFoodCategory.FoodCategoryColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull handling as FoodCategory; test IsFoodGroupIDNull before reading.
        ''' </summary>
        Public Property FoodGroupID() As String
            Get
                Try
                    Return CType(Me(Me.tableFoodCategory.FoodGroupIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodGroupID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableFoodCategory.FoodGroupIDColumn) = value
            End Set
        End Property

        Public Function IsFoodGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableFoodCategory.FoodGroupIDColumn)
        End Function

        Public Sub SetFoodGroupIDNull()
            Me(Me.tableFoodCategory.FoodGroupIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments fixed at construction: the row that changed and the DataRowAction telling
    ''' handlers whether it was added, changed, deleted and so on.
    ''' </summary>
    Public Class FoodCategoryRowChangeEvent
        Inherits EventArgs
        Private eventRow As FoodCategoryRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As FoodCategoryRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FoodCategoryRow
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
