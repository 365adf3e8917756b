' Wraps a single eight-column table in a strongly typed DataSet, giving callers typed rows, typed
' lookups by primary key and typed row-change events. Construction runs the DataSet's InitClass,
' which creates the table, whose own InitClass builds the columns and the key. After cloning,
' deserialization or removal of a table or relation, the InitVars pair instead re-fetches the
' table and its columns by name, so the cached fields point at objects owned by this instance.
' Each row reaches its columns through the table it caches when built, and the table re-raises
' each base row event as a typed event carrying the cast row and its action.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class DBFieldMappingDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one typed table; it becomes Nothing after that table is removed from
    ''' Tables, since InitVars then finds no table by that name.
    ''' </summary>
    Private tableDBFieldMapping As DBFieldMappingDataTable

    ''' <summary>
    ''' Content visibility lets the designer persist the table through this property, while
    ''' ShouldSerializeTables returning False keeps it from also persisting the raw Tables
    ''' collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property DBFieldMapping() As DBFieldMappingDataTable
        Get
            Return Me.tableDBFieldMapping
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema setup so that creating and adding the table counts
    ''' as one initialization step.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass, so adding the typed table does not
        ' itself trigger SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor; passing False to the base defers schema building to the branch
    ''' below.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In binary form the base constructor has already restored the tables, so InitVars(False)
        ' only rebinds the table field without re-reading its columns.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            ' InitClass runs first so the typed table and its columns exist when
            ' GetSerializationData reads the stored schema and data into this DataSet.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Base DataSet hook for setting up the derived schema; it repeats the bracketed InitClass of
    ''' the public constructor but attaches no SchemaChanged handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone returns a new instance of this type with the schema copied, and InitVars then
    ''' points the copy's table and column fields at the copy's own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As DBFieldMappingDataSet = CType(MyBase.Clone, DBFieldMappingDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False for both keeps the designer from writing Tables and Relations directly; the
    ''' table is persisted only through the DBFieldMapping property.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Default form rebinds both the table field and the table's column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by its fixed name; when it has been removed the field becomes Nothing and
    ''' the column step is skipped.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableDBFieldMapping = CType(MyBase.Tables("DBFieldMapping"), DBFieldMappingDataTable)
        If (initTable = True) AndAlso (Not (Me.tableDBFieldMapping) Is Nothing) Then
            Me.tableDBFieldMapping.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals matter: an added table or relation leaves the cached references valid, but a
    ''' removed table must stop being reachable through the typed property.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSet name and the XML namespace used when the set is written as XML, then
    ''' creates the typed table and registers it in Tables.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "DBFieldMappingDataSet"
        Me.Namespace = "http://www.tempuri.org/DBFieldMapping"
        Me.tableDBFieldMapping = New DBFieldMappingDataTable()
        MyBase.Tables.Add(Me.tableDBFieldMapping)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events raised by the table.
    ''' </summary>
    Public Delegate Sub DBFieldMappingRowChangeEventHandler(ByVal sender As Object, ByVal e As DBFieldMappingRowChangeEvent)

    ''' <summary>
    ''' Typed table whose columns are created once in InitClass and cached in fields read by the
    ''' column properties and the row accessors; IEnumerable hands out the rows enumerator, so For
    ''' Each yields rows as Object.
    ''' </summary>
    <Serializable()> Public Class DBFieldMappingDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One cached DataColumn per column, set by InitClass on construction and re-fetched by
        ''' name in InitVars.
        ''' </summary>
        Private columnDBFieldMappingID As DataColumn
        Private columnDBTableID As DataColumn
        Private columnDBFieldName As DataColumn
        Private columnDBFriendlyFieldName As DataColumn
        Private columnDBFieldType As DataColumn
        Private columnUserDefinedFieldName As DataColumn
        Private columnDBFieldInUse As DataColumn
        Private columnPractitionerTypeID As DataColumn

        ''' <summary>
        ''' Each event fires after the matching base handler has run, with the row cast to the typed
        ''' row class.
        ''' </summary>
        Public Event DBFieldMappingRowChanged As DBFieldMappingRowChangeEventHandler
        Public Event DBFieldMappingRowChanging As DBFieldMappingRowChangeEventHandler
        Public Event DBFieldMappingRowDeleted As DBFieldMappingRowChangeEventHandler
        Public Event DBFieldMappingRowDeleting As DBFieldMappingRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before InitClass, and it is the name the DataSet's InitVars later
        ''' uses to find this table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "DBFieldMapping"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns, so InitVars only re-attaches the fields to
        ''' them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; it returns the same value as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default property, so table(i) returns the i-th row as the typed row; the index goes
        ''' straight to Rows, which throws for an out-of-range index.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As DBFieldMappingRow
            Get
                Return CType(Me.Rows(index), DBFieldMappingRow)
            End Get
        End Property

        Public ReadOnly Property DBFieldMappingIDColumn() As DataColumn
            Get
                Return Me.columnDBFieldMappingID
            End Get
        End Property

        Public ReadOnly Property DBTableIDColumn() As DataColumn
            Get
                Return Me.columnDBTableID
            End Get
        End Property

        Public ReadOnly Property DBFieldNameColumn() As DataColumn
            Get
                Return Me.columnDBFieldName
            End Get
        End Property

        Public ReadOnly Property DBFriendlyFieldNameColumn() As DataColumn
            Get
                Return Me.columnDBFriendlyFieldName
            End Get
        End Property

        Public ReadOnly Property DBFieldTypeColumn() As DataColumn
            Get
                Return Me.columnDBFieldType
            End Get
        End Property

        Public ReadOnly Property UserDefinedFieldNameColumn() As DataColumn
            Get
                Return Me.columnUserDefinedFieldName
            End Get
        End Property

        Public ReadOnly Property DBFieldInUseColumn() As DataColumn
            Get
                Return Me.columnDBFieldInUse
            End Get
        End Property

        Public ReadOnly Property PractitionerTypeIDColumn() As DataColumn
            Get
                Return Me.columnPractitionerTypeID
            End Get
        End Property

        ''' <summary>
        ''' For Each over the table walks Rows in collection order, including rows in the Deleted
        ''' state, whose current values cannot be read.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same rebinding as the DataSet's Clone: the copy owns its own columns, so its fields are
        ''' re-fetched by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As DBFieldMappingDataTable = CType(MyBase.Clone, DBFieldMappingDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Attaches a row made by NewDBFieldMappingRow; adding enforces the primary key, so a
        ''' duplicate DBFieldMappingID throws.
        ''' </summary>
        Public Overloads Sub AddDBFieldMappingRow(ByVal row As DBFieldMappingRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches the primary key set in InitClass and returns Nothing when no row has that ID;
        ''' after two rows are created and added locally, FindByDBFieldMappingID(-2) returns the
        ''' second.
        ''' </summary>
        Public Function FindByDBFieldMappingID(ByVal dBFieldMappingID As Integer) As DBFieldMappingRow
            Return CType(Me.Rows.Find(New Object() {dBFieldMappingID}), DBFieldMappingRow)
        End Function

        ''' <summary>
        ''' NewRow calls NewRowFromBuilder, which is why the cast to the typed row holds; the row
        ''' stays detached until it is added.
        ''' </summary>
        Public Function NewDBFieldMappingRow() As DBFieldMappingRow
            Return CType(Me.NewRow, DBFieldMappingRow)
        End Function

        Public Sub RemoveDBFieldMappingRow(ByVal row As DBFieldMappingRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Together with GetRowType this makes the base table build DBFieldMappingRow instances
        ''' instead of plain DataRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DBFieldMappingRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DBFieldMappingRow)
        End Function

        ''' <summary>
        ''' Re-fetches every column field by name; a name absent from Columns leaves that field
        ''' Nothing, and any row accessor using it then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnDBFieldMappingID = MyBase.Columns("DBFieldMappingID")
            Me.columnDBTableID = MyBase.Columns("DBTableID")
            Me.columnDBFieldName = MyBase.Columns("DBFieldName")
            Me.columnDBFriendlyFieldName = MyBase.Columns("DBFriendlyFieldName")
            Me.columnDBFieldType = MyBase.Columns("DBFieldType")
            Me.columnUserDefinedFieldName = MyBase.Columns("UserDefinedFieldName")
            Me.columnDBFieldInUse = MyBase.Columns("DBFieldInUse")
            Me.columnPractitionerTypeID = MyBase.Columns("PractitionerTypeID")
        End Sub

        ''' <summary>
        ''' The order of the Add calls here sets the order of the Columns collection.
        ''' </summary>
        Private Sub InitClass()
            Me.columnDBFieldMappingID = New DataColumn("DBFieldMappingID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnDBFieldMappingID.AllowDBNull = False
            Me.columnDBFieldMappingID.AutoIncrement = True
            ' Seed and step of -1 give locally created rows the keys -1, -2, -3 in turn, keeping
            ' them clear of any non-negative IDs held by loaded rows.
            Me.columnDBFieldMappingID.AutoIncrementSeed = -1
            Me.columnDBFieldMappingID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnDBFieldMappingID)
            Me.columnDBTableID = New DataColumn("DBTableID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnDBTableID)
            Me.columnDBFieldName = New DataColumn("DBFieldName", GetType(System.String), Nothing, MappingType.Element)
            ' MaxLength 100 makes the column reject any longer string with an exception; the two
            ' other string columns use the same limit.
            Me.columnDBFieldName.MaxLength = 100
            MyBase.Columns.Add(Me.columnDBFieldName)
            Me.columnDBFriendlyFieldName = New DataColumn("DBFriendlyFieldName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDBFriendlyFieldName.MaxLength = 100
            MyBase.Columns.Add(Me.columnDBFriendlyFieldName)
            Me.columnDBFieldType = New DataColumn("DBFieldType", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnDBFieldType)
            Me.columnUserDefinedFieldName = New DataColumn("UserDefinedFieldName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnUserDefinedFieldName.MaxLength = 100
            MyBase.Columns.Add(Me.columnUserDefinedFieldName)
            Me.columnDBFieldInUse = New DataColumn("DBFieldInUse", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnDBFieldInUse)
            Me.columnPractitionerTypeID = New DataColumn("PractitionerTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPractitionerTypeID)
            ' The single-column key is what Rows.Find searches in FindByDBFieldMappingID and what
            ' makes duplicate IDs fail on add.
            Me.PrimaryKey = New DataColumn() {Me.columnDBFieldMappingID}
        End Sub

        ''' <summary>
        ''' The base method runs first so the plain RowChanged handlers see the change before typed
        ''' subscribers; the typed event reuses the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DBFieldMappingRowChanged(Me, New DBFieldMappingRowChangeEvent(CType(e.Row, DBFieldMappingRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DBFieldMappingRowChanging(Me, New DBFieldMappingRowChangeEvent(CType(e.Row, DBFieldMappingRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DBFieldMappingRowDeleted(Me, New DBFieldMappingRowChangeEvent(CType(e.Row, DBFieldMappingRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DBFieldMappingRowDeleting(Me, New DBFieldMappingRowChangeEvent(CType(e.Row, DBFieldMappingRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row: each value property reads or writes its column through the cached table, and each
    ''' column also has an Is...Null test and a Set...Null method that stores DBNull.
    ''' </summary>
    Public Class DBFieldMappingRow
        Inherits DataRow
        ''' <summary>
        ''' Set once in the constructor from Me.Table, so every accessor goes through the column
        ''' properties of the table that built this row.
        ''' </summary>
        Private tableDBFieldMapping As DBFieldMappingDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableDBFieldMapping = CType(Me.Table, DBFieldMappingDataTable)
        End Sub

        ''' <summary>
        ''' Its getter has no catch, since the column disallows DBNull and fills itself by
        ''' auto-increment.
        ''' </summary>
        Public Property DBFieldMappingID() As Integer
            Get
                Return CType(Me(Me.tableDBFieldMapping.DBFieldMappingIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDBFieldMapping.DBFieldMappingIDColumn) = value
            End Set
        End Property

        Public Function IsDBFieldMappingIDNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.DBFieldMappingIDColumn)
        End Function

        Public Sub SetDBFieldMappingIDNull()
            Me(Me.tableDBFieldMapping.DBFieldMappingIDColumn) = System.Convert.DBNull
        End Sub

        Public Property DBTableID() As Integer
            Get
                ' A DBNull cell makes the cast throw InvalidCastException, which is rethrown as
                ' StrongTypingException with the original as inner exception; callers should test
                ' IsDBTableIDNull first, and the same pattern holds for each nullable property
                ' below.
                Try
                    Return CType(Me(Me.tableDBFieldMapping.DBTableIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBTableID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDBFieldMapping.DBTableIDColumn) = value
            End Set
        End Property

        Public Function IsDBTableIDNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.DBTableIDColumn)
        End Function

        Public Sub SetDBTableIDNull()
            Me(Me.tableDBFieldMapping.DBTableIDColumn) = System.Convert.DBNull
        End Sub

        Public Property DBFieldName() As String
            Get
                Try
                    Return CType(Me(Me.tableDBFieldMapping.DBFieldNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBFieldName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDBFieldMapping.DBFieldNameColumn) = value
            End Set
        End Property

        Public Function IsDBFieldNameNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.DBFieldNameColumn)
        End Function

        Public Sub SetDBFieldNameNull()
            Me(Me.tableDBFieldMapping.DBFieldNameColumn) = System.Convert.DBNull
        End Sub

        Public Property DBFriendlyFieldName() As String
            Get
                Try
                    Return CType(Me(Me.tableDBFieldMapping.DBFriendlyFieldNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBFriendlyFieldName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDBFieldMapping.DBFriendlyFieldNameColumn) = value
            End Set
        End Property

        Public Function IsDBFriendlyFieldNameNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.DBFriendlyFieldNameColumn)
        End Function

        Public Sub SetDBFriendlyFieldNameNull()
            Me(Me.tableDBFieldMapping.DBFriendlyFieldNameColumn) = System.Convert.DBNull
        End Sub

        Public Property DBFieldType() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDBFieldMapping.DBFieldTypeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBFieldType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDBFieldMapping.DBFieldTypeColumn) = value
            End Set
        End Property

        Public Function IsDBFieldTypeNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.DBFieldTypeColumn)
        End Function

        Public Sub SetDBFieldTypeNull()
            Me(Me.tableDBFieldMapping.DBFieldTypeColumn) = System.Convert.DBNull
        End Sub

        Public Property UserDefinedFieldName() As String
            Get
                Try
                    Return CType(Me(Me.tableDBFieldMapping.UserDefinedFieldNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserDefinedFieldName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDBFieldMapping.UserDefinedFieldNameColumn) = value
            End Set
        End Property

        Public Function IsUserDefinedFieldNameNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.UserDefinedFieldNameColumn)
        End Function

        Public Sub SetUserDefinedFieldNameNull()
            Me(Me.tableDBFieldMapping.UserDefinedFieldNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For this Boolean column a DBNull cell is distinct from False, so IsDBFieldInUseNull must
        ''' be checked before the value is relied on.
        ''' </summary>
        Public Property DBFieldInUse() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableDBFieldMapping.DBFieldInUseColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBFieldInUse because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableDBFieldMapping.DBFieldInUseColumn) = value
            End Set
        End Property

        Public Function IsDBFieldInUseNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.DBFieldInUseColumn)
        End Function

        Public Sub SetDBFieldInUseNull()
            Me(Me.tableDBFieldMapping.DBFieldInUseColumn) = System.Convert.DBNull
        End Sub

        Public Property PractitionerTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDBFieldMapping.PractitionerTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PractitionerTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDBFieldMapping.PractitionerTypeIDColumn) = value
            End Set
        End Property

        Public Function IsPractitionerTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableDBFieldMapping.PractitionerTypeIDColumn)
        End Function

        Public Sub SetPractitionerTypeIDNull()
            Me(Me.tableDBFieldMapping.PractitionerTypeIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments for the typed row events; the row and action are fixed at construction and
    ''' exposed read-only.
    ''' </summary>
    Public Class DBFieldMappingRowChangeEvent
        Inherits EventArgs
        Private eventRow As DBFieldMappingRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As DBFieldMappingRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DBFieldMappingRow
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
