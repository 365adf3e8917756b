' Holds food records in one strongly typed table, Food, inside a typed DataSet. FoodDataSet builds
' or restores that table and caches a reference to it. FoodDataTable creates its 34 columns,
' caches each DataColumn in a field, makes FoodID the primary key, and re-raises row events in
' typed form. FoodRow reads and writes values through the table's cached columns and turns DBNull
' cast failures into StrongTypingException. The cached fields go stale when the schema is
' recreated by cloning, deserialization or table removal, so each of those paths calls InitVars to
' rebind them by name.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Marked serializable so the set can be written out; the protected constructor below restores it.
''' </summary>
<Serializable()> _
Public Class FoodDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table named Food in Tables. InitClass sets it when it builds the
    ''' schema, and InitVars rereads it after a clone, a deserialization or a removal. It is Nothing
    ''' whenever no table by that name is present.
    ''' </summary>
    Private tableFood As FoodDataTable

    ''' <summary>
    ''' Content visibility tells designers to serialize the contents of the returned table through
    ''' this property, because ShouldSerializeTables below stops them from persisting the Tables
    ''' collection itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Food() As FoodDataTable
        Get
            ' Returns the cached field rather than looking the table up, so the value is current
            ' only after InitClass or InitVars has run.
            Return Me.tableFood
        End Get
    End Property

    ''' <summary>
    ''' Public construction path, which builds the full schema in code.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit put the set in initialization mode while InitClass adds the table,
        ' and take it out again once the schema is in place.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so adding Food here does not reach
        ' SchemaChanged. Every later change to Tables or Relations does reach it, and only
        ' removals act on it.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        ' EndInit runs last, after the table and the handlers are both in place.
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor, which the serializable attribute and the base serialization
    ''' support call.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False asks the base constructor not to build the schema from the stream itself.
        ' The branch below decides how the schema is restored.
        MyBase.New(info, context, False)
        ' In binary form the base has already restored the tables, so only the set's cached field
        ' needs rebinding. InitVars(False) therefore skips the table's own InitVars, which its
        ' serialization constructor has already run.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            ' In the other format nothing is restored yet. InitClass builds an empty schema first,
            ' so GetSerializationData has a Food table with the right columns to load the
            ' serialized data into.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        ' Wired only after restoration finishes, so the restore steps above never trigger
        ' SchemaChanged and its extra InitVars call.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Override the base class calls to have the derived schema built. It repeats the public
    ''' constructor's BeginInit, InitClass and EndInit sequence without attaching the SchemaChanged
    ''' handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone returns a new FoodDataSet with the same schema and no rows. InitVars then
    ''' rebinds the clone's cached table field, and that table's column fields, to the objects
    ''' actually in the clone's Tables collection.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As FoodDataSet = CType(MyBase.Clone, FoodDataSet)
        ' Without this call the clone's fields would not be bound to its own Tables contents, and
        ' Food and FoodRow accessors on the clone would not match its data.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False stops designers and code serializers from persisting Tables, because
    ''' InitClass recreates the schema in code every time.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same for Relations. This set defines none; the only schema object is the Food table.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Overload used after cloning and after removals. It also rebinds the table's column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. If no table named Food is present the field becomes Nothing.
        ' CType requires any table found under that name to be a FoodDataTable.
        Me.tableFood = CType(MyBase.Tables("Food"), FoodDataTable)
        ' The table step is skipped when the table is missing or when the caller has already
        ' rebound the columns, as the binary deserialization path has.
        If (initTable = True) AndAlso (Not (Me.tableFood) Is Nothing) Then
            Me.tableFood.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Handler for both Tables and Relations change notifications.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter. After a table or relation is removed, the cached field may still
        ' point at a table that has left the set, so it is refreshed. Additions are ignored
        ' because InitClass sets the field directly.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds the schema from scratch. It names the set, sets its XML namespace and adds a new
    ''' FoodDataTable whose constructor has already created the columns and key.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "FoodDataSet"
        Me.Namespace = "http://www.tempuri.org/Food"
        ' The field is assigned before the Add call, so the cache and the Tables collection hold
        ' the same object.
        Me.tableFood = New FoodDataTable()
        MyBase.Tables.Add(Me.tableFood)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events of FoodDataTable. The argument carries the
    ''' affected FoodRow and the DataRowAction.
    ''' </summary>
    Public Delegate Sub FoodRowChangeEventHandler(ByVal sender As Object, ByVal e As FoodRowChangeEvent)

    ''' <summary>
    ''' Typed table named Food. It implements IEnumerable over its rows, so a For Each can run
    ''' directly over the table object.
    ''' </summary>
    <Serializable()> Public Class FoodDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Each of these fields caches the DataColumn of the same name. InitClass creates them, and
        ''' InitVars rebinds them by name after cloning or deserialization. Every FoodRow accessor
        ''' indexes through one of these fields, so a field left Nothing makes the matching row
        ''' property fail.
        ''' </summary>
        Private columnFoodID As DataColumn
        Private columnFoodName As DataColumn
        Private columnMOIS As DataColumn
        Private columnENERGY As DataColumn
        Private columnENERGYDF As DataColumn
        Private columnPROT As DataColumn
        Private columnFAT As DataColumn
        Private columnCHO As DataColumn
        Private columnTOTSUG As DataColumn
        Private columnSTARCH As DataColumn
        Private columnDFUN As DataColumn
        Private columnCHOL As DataColumn
        Private columnK As DataColumn
        Private columnCA As DataColumn
        Private columnP As DataColumn
        Private columnMG As DataColumn
        Private columnFE As DataColumn
        Private columnZN As DataColumn
        Private columnRETEQ As DataColumn
        Private columnRET As DataColumn
        Private columnBCAREQ As DataColumn
        Private columnB1 As DataColumn
        Private columnB2 As DataColumn
        Private columnNIACEQ As DataColumn
        Private columnB3 As DataColumn
        Private columnNIACDER As DataColumn
        Private columnFOLTOT As DataColumn
        Private columnVITC As DataColumn
        Private columnETOHM As DataColumn
        Private columnTOTSATFD As DataColumn
        Private columnTOTMONOFD As DataColumn
        Private columnTOTPOLYFD As DataColumn
        Private columnSODIUM As DataColumn
        Private columnFoodCategoryID As DataColumn

        ''' <summary>
        ''' Typed counterparts of RowChanged, RowChanging, RowDeleted and RowDeleting. The overrides
        ''' at the end of the class raise each one right after the matching base event.
        ''' </summary>
        Public Event FoodRowChanged As FoodRowChangeEventHandler
        Public Event FoodRowChanging As FoodRowChangeEventHandler
        Public Event FoodRowDeleted As FoodRowChangeEventHandler
        Public Event FoodRowDeleting As FoodRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass, so the table is already called Food when
            ' FoodDataSet adds it. FoodDataSet.InitVars finds it by that name.
            Me.TableName = "Food"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization constructor for the table on its own or inside a binary-serialized set.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base restores the columns and rows. The private column fields are not part of
            ' the restored state, so InitVars binds them by name afterwards.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Browsable(False) hides this from property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted until changes are accepted, so it can
                ' exceed the number of live rows.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is a position in Rows, not a FoodID. An index outside 0 to Count minus 1 makes
        ''' the row collection throw.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As FoodRow
            Get
                ' The cast holds because NewRowFromBuilder creates every row in this table as a
                ' FoodRow.
                Return CType(Me.Rows(index), FoodRow)
            End Get
        End Property

        ''' <summary>
        ''' The column accessors return the cached fields and are Nothing until InitClass or
        ''' InitVars has run. FoodRow uses them as indexers into the row.
        ''' </summary>
        Public ReadOnly Property FoodIDColumn() As DataColumn
            Get
                Return Me.columnFoodID
            End Get
        End Property

        Public ReadOnly Property FoodNameColumn() As DataColumn
            Get
                Return Me.columnFoodName
            End Get
        End Property

        Public ReadOnly Property MOISColumn() As DataColumn
            Get
                Return Me.columnMOIS
            End Get
        End Property

        Public ReadOnly Property ENERGYColumn() As DataColumn
            Get
                Return Me.columnENERGY
            End Get
        End Property

        Public ReadOnly Property ENERGYDFColumn() As DataColumn
            Get
                Return Me.columnENERGYDF
            End Get
        End Property

        Public ReadOnly Property PROTColumn() As DataColumn
            Get
                Return Me.columnPROT
            End Get
        End Property

        Public ReadOnly Property FATColumn() As DataColumn
            Get
                Return Me.columnFAT
            End Get
        End Property

        Public ReadOnly Property CHOColumn() As DataColumn
            Get
                Return Me.columnCHO
            End Get
        End Property

        Public ReadOnly Property TOTSUGColumn() As DataColumn
            Get
                Return Me.columnTOTSUG
            End Get
        End Property

        Public ReadOnly Property STARCHColumn() As DataColumn
            Get
                Return Me.columnSTARCH
            End Get
        End Property

        Public ReadOnly Property DFUNColumn() As DataColumn
            Get
                Return Me.columnDFUN
            End Get
        End Property

        Public ReadOnly Property CHOLColumn() As DataColumn
            Get
                Return Me.columnCHOL
            End Get
        End Property

        Public ReadOnly Property KColumn() As DataColumn
            Get
                Return Me.columnK
            End Get
        End Property

        Public ReadOnly Property CAColumn() As DataColumn
            Get
                Return Me.columnCA
            End Get
        End Property

        Public ReadOnly Property PColumn() As DataColumn
            Get
                Return Me.columnP
            End Get
        End Property

        Public ReadOnly Property MGColumn() As DataColumn
            Get
                Return Me.columnMG
            End Get
        End Property

        Public ReadOnly Property FEColumn() As DataColumn
            Get
                Return Me.columnFE
            End Get
        End Property

        Public ReadOnly Property ZNColumn() As DataColumn
            Get
                Return Me.columnZN
            End Get
        End Property

        Public ReadOnly Property RETEQColumn() As DataColumn
            Get
                Return Me.columnRETEQ
            End Get
        End Property

        Public ReadOnly Property RETColumn() As DataColumn
            Get
                Return Me.columnRET
            End Get
        End Property

        Public ReadOnly Property BCAREQColumn() As DataColumn
            Get
                Return Me.columnBCAREQ
            End Get
        End Property

        Public ReadOnly Property B1Column() As DataColumn
            Get
                Return Me.columnB1
            End Get
        End Property

        Public ReadOnly Property B2Column() As DataColumn
            Get
                Return Me.columnB2
            End Get
        End Property

        Public ReadOnly Property NIACEQColumn() As DataColumn
            Get
                Return Me.columnNIACEQ
            End Get
        End Property

        Public ReadOnly Property B3Column() As DataColumn
            Get
                Return Me.columnB3
            End Get
        End Property

        Public ReadOnly Property NIACDERColumn() As DataColumn
            Get
                Return Me.columnNIACDER
            End Get
        End Property

        Public ReadOnly Property FOLTOTColumn() As DataColumn
            Get
                Return Me.columnFOLTOT
            End Get
        End Property

        Public ReadOnly Property VITCColumn() As DataColumn
            Get
                Return Me.columnVITC
            End Get
        End Property

        Public ReadOnly Property ETOHMColumn() As DataColumn
            Get
                Return Me.columnETOHM
            End Get
        End Property

        Public ReadOnly Property TOTSATFDColumn() As DataColumn
            Get
                Return Me.columnTOTSATFD
            End Get
        End Property

        Public ReadOnly Property TOTMONOFDColumn() As DataColumn
            Get
                Return Me.columnTOTMONOFD
            End Get
        End Property

        Public ReadOnly Property TOTPOLYFDColumn() As DataColumn
            Get
                Return Me.columnTOTPOLYFD
            End Get
        End Property

        Public ReadOnly Property SODIUMColumn() As DataColumn
            Get
                Return Me.columnSODIUM
            End Get
        End Property

        Public ReadOnly Property FoodCategoryIDColumn() As DataColumn
            Get
                Return Me.columnFoodCategoryID
            End Get
        End Property

        ''' <summary>
        ''' Yields each row typed as Object, so a For Each loop needs a FoodRow loop variable or a
        ''' cast to reach the typed properties.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' MyBase.Clone produces a new FoodDataTable with this schema and no rows. InitVars then
        ''' points the clone's column fields at the columns in its own Columns collection.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As FoodDataTable = CType(MyBase.Clone, FoodDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Attaches a row, normally one made by NewFoodRow. Rows.Add enforces the key. A FoodID
        ''' that is DBNull or already in the table causes an exception, and the row stays detached.
        ''' </summary>
        Public Overloads Sub AddFoodRow(ByVal row As FoodRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches on the primary key, which InitClass sets to FoodID alone. Returns Nothing when
        ''' no row matches. For example, with one row keyed "A1", FindByFoodID("A1") returns that
        ''' row and FindByFoodID("B2") returns Nothing.
        ''' </summary>
        Public Function FindByFoodID(ByVal foodID As String) As FoodRow
            Return CType(Me.Rows.Find(New Object() {foodID}), FoodRow)
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a detached FoodRow with this
        ''' table's columns. Every column, FoodID included, holds DBNull until set. The row is not
        ''' in Rows until AddFoodRow is called.
        ''' </summary>
        Public Function NewFoodRow() As FoodRow
            Return CType(Me.NewRow, FoodRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so no pending
        ''' deletion is left for change tracking. A row's own Delete marks it instead.
        ''' </summary>
        Public Sub RemoveFoodRow(ByVal row As FoodRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Rows are built only here, which is what lets every cast to FoodRow elsewhere in this
        ''' table succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FoodRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row type the table holds, matching the type NewRowFromBuilder
        ''' creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(FoodRow)
        End Function

        ''' <summary>
        ''' Rebinds every column field by looking up its name in Columns. A missing name leaves that
        ''' field Nothing instead of throwing, so the gap shows up only when the matching FoodRow
        ''' property is used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnFoodID = MyBase.Columns("FoodID")
            Me.columnFoodName = MyBase.Columns("FoodName")
            Me.columnMOIS = MyBase.Columns("MOIS")
            Me.columnENERGY = MyBase.Columns("ENERGY")
            Me.columnENERGYDF = MyBase.Columns("ENERGYDF")
            Me.columnPROT = MyBase.Columns("PROT")
            Me.columnFAT = MyBase.Columns("FAT")
            Me.columnCHO = MyBase.Columns("CHO")
            Me.columnTOTSUG = MyBase.Columns("TOTSUG")
            Me.columnSTARCH = MyBase.Columns("STARCH")
            Me.columnDFUN = MyBase.Columns("DFUN")
            Me.columnCHOL = MyBase.Columns("CHOL")
            Me.columnK = MyBase.Columns("K")
            Me.columnCA = MyBase.Columns("CA")
            Me.columnP = MyBase.Columns("P")
            Me.columnMG = MyBase.Columns("MG")
            Me.columnFE = MyBase.Columns("FE")
            Me.columnZN = MyBase.Columns("ZN")
            Me.columnRETEQ = MyBase.Columns("RETEQ")
            Me.columnRET = MyBase.Columns("RET")
            Me.columnBCAREQ = MyBase.Columns("BCAREQ")
            Me.columnB1 = MyBase.Columns("B1")
            Me.columnB2 = MyBase.Columns("B2")
            Me.columnNIACEQ = MyBase.Columns("NIACEQ")
            Me.columnB3 = MyBase.Columns("B3")
            Me.columnNIACDER = MyBase.Columns("NIACDER")
            Me.columnFOLTOT = MyBase.Columns("FOLTOT")
            Me.columnVITC = MyBase.Columns("VITC")
            Me.columnETOHM = MyBase.Columns("ETOHM")
            Me.columnTOTSATFD = MyBase.Columns("TOTSATFD")
            Me.columnTOTMONOFD = MyBase.Columns("TOTMONOFD")
            Me.columnTOTPOLYFD = MyBase.Columns("TOTPOLYFD")
            Me.columnSODIUM = MyBase.Columns("SODIUM")
            Me.columnFoodCategoryID = MyBase.Columns("FoodCategoryID")
        End Sub

        ''' <summary>
        ''' Creates the 34 columns in a fixed order, all mapped to XML elements. FoodID and FoodName
        ''' are strings, the next 31 are Decimal, and FoodCategoryID is a string.
        ''' </summary>
        Private Sub InitClass()
            Me.columnFoodID = New DataColumn("FoodID", GetType(System.String), Nothing, MappingType.Element)
            ' FoodID may never hold DBNull. With MaxLength 8, an eight-character ID is stored,
            ' while a nine-character one is rejected when assigned.
            Me.columnFoodID.AllowDBNull = False
            Me.columnFoodID.MaxLength = 8
            ' Added to Columns before the key is set at the end, because PrimaryKey can only name
            ' columns already in this table.
            MyBase.Columns.Add(Me.columnFoodID)
            Me.columnFoodName = New DataColumn("FoodName", GetType(System.String), Nothing, MappingType.Element)
            ' Only FoodName's length is limited. It accepts DBNull, as does every column except
            ' FoodID.
            Me.columnFoodName.MaxLength = 350
            MyBase.Columns.Add(Me.columnFoodName)
            ' None of the Decimal columns has a default, so a new row holds DBNull in each of them
            ' until it is assigned. That is why FoodRow's getters wrap the cast.
            Me.columnMOIS = New DataColumn("MOIS", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnMOIS)
            Me.columnENERGY = New DataColumn("ENERGY", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnENERGY)
            Me.columnENERGYDF = New DataColumn("ENERGYDF", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnENERGYDF)
            Me.columnPROT = New DataColumn("PROT", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPROT)
            Me.columnFAT = New DataColumn("FAT", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFAT)
            Me.columnCHO = New DataColumn("CHO", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCHO)
            Me.columnTOTSUG = New DataColumn("TOTSUG", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSUG)
            Me.columnSTARCH = New DataColumn("STARCH", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSTARCH)
            Me.columnDFUN = New DataColumn("DFUN", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnDFUN)
            Me.columnCHOL = New DataColumn("CHOL", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCHOL)
            Me.columnK = New DataColumn("K", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnK)
            Me.columnCA = New DataColumn("CA", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCA)
            Me.columnP = New DataColumn("P", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnP)
            Me.columnMG = New DataColumn("MG", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnMG)
            Me.columnFE = New DataColumn("FE", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFE)
            Me.columnZN = New DataColumn("ZN", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnZN)
            Me.columnRETEQ = New DataColumn("RETEQ", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnRETEQ)
            Me.columnRET = New DataColumn("RET", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnRET)
            Me.columnBCAREQ = New DataColumn("BCAREQ", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnBCAREQ)
            Me.columnB1 = New DataColumn("B1", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnB1)
            Me.columnB2 = New DataColumn("B2", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnB2)
            Me.columnNIACEQ = New DataColumn("NIACEQ", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnNIACEQ)
            Me.columnB3 = New DataColumn("B3", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnB3)
            Me.columnNIACDER = New DataColumn("NIACDER", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnNIACDER)
            Me.columnFOLTOT = New DataColumn("FOLTOT", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFOLTOT)
            Me.columnVITC = New DataColumn("VITC", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnVITC)
            Me.columnETOHM = New DataColumn("ETOHM", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnETOHM)
            Me.columnTOTSATFD = New DataColumn("TOTSATFD", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSATFD)
            Me.columnTOTMONOFD = New DataColumn("TOTMONOFD", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTMONOFD)
            Me.columnTOTPOLYFD = New DataColumn("TOTPOLYFD", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTPOLYFD)
            Me.columnSODIUM = New DataColumn("SODIUM", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSODIUM)
            Me.columnFoodCategoryID = New DataColumn("FoodCategoryID", GetType(System.String), Nothing, MappingType.Element)
            ' A category ID longer than four characters is rejected on assignment. No relation
            ' ties this column to any other table.
            Me.columnFoodCategoryID.MaxLength = 4
            MyBase.Columns.Add(Me.columnFoodCategoryID)
            ' Set last, once FoodID is in Columns. Making FoodID the key also makes it unique,
            ' which FindByFoodID and AddFoodRow depend on.
            Me.PrimaryKey = New DataColumn() {Me.columnFoodID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base runs first, so plain RowChanged subscribers see the change before
            ' FoodRowChanged subscribers do.
            MyBase.OnRowChanged(e)
            ' Wraps the row and action in a new FoodRowChangeEvent for each raise. The cast holds
            ' because every row here is a FoodRow.
            RaiseEvent FoodRowChanged(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' An exception thrown by a FoodRowChanging handler propagates out of the edit or add
            ' that triggered it, after the base RowChanging subscribers have already run.
            MyBase.OnRowChanging(e)
            RaiseEvent FoodRowChanging(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Raised after the row has been marked Deleted. Its current values are gone by then,
            ' so reading its typed properties in a handler throws.
            MyBase.OnRowDeleted(e)
            RaiseEvent FoodRowDeleted(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Raised before the row is marked, so handlers can still read its values.
            MyBase.OnRowDeleting(e)
            RaiseEvent FoodRowDeleting(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Each property indexes the row with a column field cached on its table, so it
    ''' works only while that table's fields are bound.
    ''' </summary>
    Public Class FoodRow
        Inherits DataRow
        ''' <summary>
        ''' Captured once, at construction, from the row's own table. Every accessor goes through
        ''' it.
        ''' </summary>
        Private tableFood As FoodDataTable

        ''' <summary>
        ''' Friend, so only code in this assembly creates rows, through NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableFood = CType(Me.Table, FoodDataTable)
        End Sub

        Public Property FoodID() As String
            Get
                Return CType(Me(Me.tableFood.FoodIDColumn), String)
            End Get
            Set(ByVal value As String)
                ' A FoodID already used by another row in the table is rejected by the primary
                ' key, and so is one longer than eight characters.
                Me(Me.tableFood.FoodIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Most useful on a detached row from NewFoodRow, whose FoodID stays DBNull until it is
        ''' assigned.
        ''' </summary>
        Public Function IsFoodIDNull() As Boolean
            Return Me.IsNull(Me.tableFood.FoodIDColumn)
        End Function

        ''' <summary>
        ''' Conflicts with the column's AllowDBNull rule once the row belongs to the table.
        ''' </summary>
        Public Sub SetFoodIDNull()
            Me(Me.tableFood.FoodIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FoodName() As String
            Get
                ' A stored DBNull makes the cast throw InvalidCastException. That exception is
                ' rethrown as StrongTypingException with the original kept as the inner exception.
                ' Checking IsFoodNameNull first avoids the throw.
                Try
                    Return CType(Me(Me.tableFood.FoodNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Strings longer than 350 characters are rejected by the column's MaxLength.
                Me(Me.tableFood.FoodNameColumn) = value
            End Set
        End Property

        Public Function IsFoodNameNull() As Boolean
            ' Returns True for a fresh row and after SetFoodNameNull.
            Return Me.IsNull(Me.tableFood.FoodNameColumn)
        End Function

        Public Sub SetFoodNameNull()
            Me(Me.tableFood.FoodNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Every Decimal property follows this pattern. A row fresh from NewFoodRow throws
        ''' StrongTypingException here until MOIS is assigned. For example, after row.MOIS = 12.5D
        ''' the getter returns 12.5 and IsMOISNull returns False.
        ''' </summary>
        Public Property MOIS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.MOISColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MOIS because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' The Decimal is boxed and stored through the column indexer. On a row already in
                ' the table this raises the table's change events, and through them
                ' FoodRowChanging and FoodRowChanged.
                Me(Me.tableFood.MOISColumn) = value
            End Set
        End Property

        Public Function IsMOISNull() As Boolean
            Return Me.IsNull(Me.tableFood.MOISColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull. Afterwards IsMOISNull returns True and the MOIS getter throws
        ''' StrongTypingException until a value is assigned again.
        ''' </summary>
        Public Sub SetMOISNull()
            Me(Me.tableFood.MOISColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ENERGY and ENERGYDF are independent stored columns. Setting one neither sets nor checks
        ''' the other.
        ''' </summary>
        Public Property ENERGY() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.ENERGYColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ENERGY because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.ENERGYColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Checks the stored value without casting, so it never throws on DBNull the way the ENERGY
        ''' getter does.
        ''' </summary>
        Public Function IsENERGYNull() As Boolean
            Return Me.IsNull(Me.tableFood.ENERGYColumn)
        End Function

        Public Sub SetENERGYNull()
            Me(Me.tableFood.ENERGYColumn) = System.Convert.DBNull
        End Sub

        Public Property ENERGYDF() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.ENERGYDFColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ENERGYDF because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.ENERGYDFColumn) = value
            End Set
        End Property

        Public Function IsENERGYDFNull() As Boolean
            Return Me.IsNull(Me.tableFood.ENERGYDFColumn)
        End Function

        Public Sub SetENERGYDFNull()
            Me(Me.tableFood.ENERGYDFColumn) = System.Convert.DBNull
        End Sub

        Public Property PROT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.PROTColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PROT because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.PROTColumn) = value
            End Set
        End Property

        Public Function IsPROTNull() As Boolean
            Return Me.IsNull(Me.tableFood.PROTColumn)
        End Function

        Public Sub SetPROTNull()
            Me(Me.tableFood.PROTColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' FAT is stored as given. Nothing in this class derives it from, or checks it against, the
        ''' other fat-related columns further down.
        ''' </summary>
        Public Property FAT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.FATColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FAT because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.FATColumn) = value
            End Set
        End Property

        Public Function IsFATNull() As Boolean
            Return Me.IsNull(Me.tableFood.FATColumn)
        End Function

        Public Sub SetFATNull()
            Me(Me.tableFood.FATColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' CHO, TOTSUG and STARCH are separate columns. No sum or other link among them is enforced
        ''' here.
        ''' </summary>
        Public Property CHO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.CHOColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CHO because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.CHOColumn) = value
            End Set
        End Property

        Public Function IsCHONull() As Boolean
            Return Me.IsNull(Me.tableFood.CHOColumn)
        End Function

        Public Sub SetCHONull()
            Me(Me.tableFood.CHOColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTSUG() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.TOTSUGColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTSUG because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.TOTSUGColumn) = value
            End Set
        End Property

        Public Function IsTOTSUGNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTSUGColumn)
        End Function

        Public Sub SetTOTSUGNull()
            Me(Me.tableFood.TOTSUGColumn) = System.Convert.DBNull
        End Sub

        Public Property STARCH() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.STARCHColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value STARCH because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.STARCHColumn) = value
            End Set
        End Property

        Public Function IsSTARCHNull() As Boolean
            Return Me.IsNull(Me.tableFood.STARCHColumn)
        End Function

        Public Sub SetSTARCHNull()
            Me(Me.tableFood.STARCHColumn) = System.Convert.DBNull
        End Sub

        Public Property DFUN() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.DFUNColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DFUN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.DFUNColumn) = value
            End Set
        End Property

        Public Function IsDFUNNull() As Boolean
            Return Me.IsNull(Me.tableFood.DFUNColumn)
        End Function

        Public Sub SetDFUNNull()
            Me(Me.tableFood.DFUNColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' As with the other Decimal columns, a null CHOL is reported only through IsCHOLNull. The
        ''' getter never returns a placeholder value.
        ''' </summary>
        Public Property CHOL() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.CHOLColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CHOL because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.CHOLColumn) = value
            End Set
        End Property

        Public Function IsCHOLNull() As Boolean
            Return Me.IsNull(Me.tableFood.CHOLColumn)
        End Function

        Public Sub SetCHOLNull()
            Me(Me.tableFood.CHOLColumn) = System.Convert.DBNull
        End Sub

        Public Property K() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.KColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value K because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.KColumn) = value
            End Set
        End Property

        Public Function IsKNull() As Boolean
            Return Me.IsNull(Me.tableFood.KColumn)
        End Function

        Public Sub SetKNull()
            Me(Me.tableFood.KColumn) = System.Convert.DBNull
        End Sub

        Public Property CA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.CAColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CA because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.CAColumn) = value
            End Set
        End Property

        Public Function IsCANull() As Boolean
            Return Me.IsNull(Me.tableFood.CAColumn)
        End Function

        Public Sub SetCANull()
            Me(Me.tableFood.CAColumn) = System.Convert.DBNull
        End Sub

        Public Property P() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.PColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value P because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.PColumn) = value
            End Set
        End Property

        Public Function IsPNull() As Boolean
            Return Me.IsNull(Me.tableFood.PColumn)
        End Function

        Public Sub SetPNull()
            Me(Me.tableFood.PColumn) = System.Convert.DBNull
        End Sub

        Public Property MG() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.MGColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MG because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.MGColumn) = value
            End Set
        End Property

        Public Function IsMGNull() As Boolean
            Return Me.IsNull(Me.tableFood.MGColumn)
        End Function

        Public Sub SetMGNull()
            Me(Me.tableFood.MGColumn) = System.Convert.DBNull
        End Sub

        Public Property FE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.FEColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FE because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.FEColumn) = value
            End Set
        End Property

        Public Function IsFENull() As Boolean
            Return Me.IsNull(Me.tableFood.FEColumn)
        End Function

        Public Sub SetFENull()
            Me(Me.tableFood.FEColumn) = System.Convert.DBNull
        End Sub

        Public Property ZN() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.ZNColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ZN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.ZNColumn) = value
            End Set
        End Property

        Public Function IsZNNull() As Boolean
            Return Me.IsNull(Me.tableFood.ZNColumn)
        End Function

        Public Sub SetZNNull()
            Me(Me.tableFood.ZNColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' RETEQ, RET and BCAREQ are each stored as assigned. None of them is computed from the
        ''' others in this class.
        ''' </summary>
        Public Property RETEQ() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.RETEQColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value RETEQ because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.RETEQColumn) = value
            End Set
        End Property

        Public Function IsRETEQNull() As Boolean
            Return Me.IsNull(Me.tableFood.RETEQColumn)
        End Function

        Public Sub SetRETEQNull()
            Me(Me.tableFood.RETEQColumn) = System.Convert.DBNull
        End Sub

        Public Property RET() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.RETColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value RET because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.RETColumn) = value
            End Set
        End Property

        Public Function IsRETNull() As Boolean
            Return Me.IsNull(Me.tableFood.RETColumn)
        End Function

        Public Sub SetRETNull()
            Me(Me.tableFood.RETColumn) = System.Convert.DBNull
        End Sub

        Public Property BCAREQ() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.BCAREQColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value BCAREQ because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.BCAREQColumn) = value
            End Set
        End Property

        Public Function IsBCAREQNull() As Boolean
            Return Me.IsNull(Me.tableFood.BCAREQColumn)
        End Function

        Public Sub SetBCAREQNull()
            Me(Me.tableFood.BCAREQColumn) = System.Convert.DBNull
        End Sub

        Public Property B1() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.B1Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value B1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.B1Column) = value
            End Set
        End Property

        Public Function IsB1Null() As Boolean
            Return Me.IsNull(Me.tableFood.B1Column)
        End Function

        Public Sub SetB1Null()
            Me(Me.tableFood.B1Column) = System.Convert.DBNull
        End Sub

        Public Property B2() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.B2Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value B2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.B2Column) = value
            End Set
        End Property

        Public Function IsB2Null() As Boolean
            Return Me.IsNull(Me.tableFood.B2Column)
        End Function

        Public Sub SetB2Null()
            Me(Me.tableFood.B2Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' NIACEQ, NIACDER and the B3 column are independent values. Keeping them consistent is up
        ''' to whatever code fills the row.
        ''' </summary>
        Public Property NIACEQ() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.NIACEQColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NIACEQ because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.NIACEQColumn) = value
            End Set
        End Property

        Public Function IsNIACEQNull() As Boolean
            Return Me.IsNull(Me.tableFood.NIACEQColumn)
        End Function

        Public Sub SetNIACEQNull()
            Me(Me.tableFood.NIACEQColumn) = System.Convert.DBNull
        End Sub

        Public Property B3() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.B3Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value B3 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.B3Column) = value
            End Set
        End Property

        Public Function IsB3Null() As Boolean
            Return Me.IsNull(Me.tableFood.B3Column)
        End Function

        Public Sub SetB3Null()
            Me(Me.tableFood.B3Column) = System.Convert.DBNull
        End Sub

        Public Property NIACDER() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.NIACDERColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NIACDER because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.NIACDERColumn) = value
            End Set
        End Property

        Public Function IsNIACDERNull() As Boolean
            Return Me.IsNull(Me.tableFood.NIACDERColumn)
        End Function

        Public Sub SetNIACDERNull()
            Me(Me.tableFood.NIACDERColumn) = System.Convert.DBNull
        End Sub

        Public Property FOLTOT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.FOLTOTColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FOLTOT because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.FOLTOTColumn) = value
            End Set
        End Property

        Public Function IsFOLTOTNull() As Boolean
            Return Me.IsNull(Me.tableFood.FOLTOTColumn)
        End Function

        Public Sub SetFOLTOTNull()
            Me(Me.tableFood.FOLTOTColumn) = System.Convert.DBNull
        End Sub

        Public Property VITC() As Decimal
            Get
                Try
                    ' The message passed to StrongTypingException names the column, so the failing
                    ' property can be identified from the exception text alone.
                    Return CType(Me(Me.tableFood.VITCColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value VITC because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.VITCColumn) = value
            End Set
        End Property

        Public Function IsVITCNull() As Boolean
            Return Me.IsNull(Me.tableFood.VITCColumn)
        End Function

        Public Sub SetVITCNull()
            Me(Me.tableFood.VITCColumn) = System.Convert.DBNull
        End Sub

        Public Property ETOHM() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.ETOHMColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ETOHM because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.ETOHMColumn) = value
            End Set
        End Property

        Public Function IsETOHMNull() As Boolean
            Return Me.IsNull(Me.tableFood.ETOHMColumn)
        End Function

        Public Sub SetETOHMNull()
            Me(Me.tableFood.ETOHMColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' TOTSATFD, TOTMONOFD and TOTPOLYFD are separate stored columns. Nothing here keeps them
        ''' in step with FAT, so any relation among them is up to the code that fills the row.
        ''' </summary>
        Public Property TOTSATFD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.TOTSATFDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTSATFD because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.TOTSATFDColumn) = value
            End Set
        End Property

        Public Function IsTOTSATFDNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTSATFDColumn)
        End Function

        Public Sub SetTOTSATFDNull()
            Me(Me.tableFood.TOTSATFDColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTMONOFD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.TOTMONOFDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTMONOFD because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.TOTMONOFDColumn) = value
            End Set
        End Property

        Public Function IsTOTMONOFDNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTMONOFDColumn)
        End Function

        Public Sub SetTOTMONOFDNull()
            Me(Me.tableFood.TOTMONOFDColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTPOLYFD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.TOTPOLYFDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTPOLYFD because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.TOTPOLYFDColumn) = value
            End Set
        End Property

        Public Function IsTOTPOLYFDNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTPOLYFDColumn)
        End Function

        Public Sub SetTOTPOLYFDNull()
            Me(Me.tableFood.TOTPOLYFDColumn) = System.Convert.DBNull
        End Sub

        Public Property SODIUM() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableFood.SODIUMColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SODIUM because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableFood.SODIUMColumn) = value
            End Set
        End Property

        Public Function IsSODIUMNull() As Boolean
            Return Me.IsNull(Me.tableFood.SODIUMColumn)
        End Function

        ''' <summary>
        ''' Like every SetXNull in this class, this writes DBNull through the indexer, so on an
        ''' attached row it raises the same change events as a value assignment.
        ''' </summary>
        Public Sub SetSODIUMNull()
            Me(Me.tableFood.SODIUMColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Held as a string of at most four characters. No relation is declared, so the set does
        ''' not check that the category exists anywhere.
        ''' </summary>
        Public Property FoodCategoryID() As String
            Get
                Try
                    ' Cast failures on DBNull are turned into StrongTypingException, exactly as in
                    ' the Decimal getters.
                    Return CType(Me(Me.tableFood.FoodCategoryIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodCategoryID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableFood.FoodCategoryIDColumn) = value
            End Set
        End Property

        Public Function IsFoodCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableFood.FoodCategoryIDColumn)
        End Function

        ''' <summary>
        ''' Allowed, because FoodCategoryID accepts DBNull. Afterwards IsFoodCategoryIDNull returns
        ''' True.
        ''' </summary>
        Public Sub SetFoodCategoryIDNull()
            Me(Me.tableFood.FoodCategoryIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Immutable pair of the affected row and the action, built by each of FoodDataTable's four row
    ''' event overrides.
    ''' </summary>
    Public Class FoodRowChangeEvent
        Inherits EventArgs
        Private eventRow As FoodRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As FoodRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            ' Both fields are set only here and exposed read-only, so handlers cannot change what
            ' later handlers see.
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FoodRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Tells handlers what happened. For example, a row added through AddFoodRow arrives with
        ''' Add, an edit of an attached row with Change, and a Delete call with Delete.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
