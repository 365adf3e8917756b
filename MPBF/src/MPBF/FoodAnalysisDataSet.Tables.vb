' The members of FoodAnalysisDataSet that none of its pieces declares: the set's tables, the tables'
' columns, constructors and typed access, written after the columns the pieces and the adapters name.
Namespace MPBF
Partial Public Class FoodAnalysisDataSet
    Inherits Global.System.Data.DataSet


    Partial Public Class FoodDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Each of these four events is raised by the matching OnRow override below, after the base
        ''' DataTable event, with the row already cast to FoodRow and the DataRowAction passed
        ''' through unchanged.
        ''' </summary>
        Public Event FoodRowChanged As FoodRowChangeEventHandler
        Public Event FoodRowChanging As FoodRowChangeEventHandler
        Public Event FoodRowDeleted As FoodRowChangeEventHandler
        Public Event FoodRowDeleting As FoodRowChangeEventHandler

        ''' <summary>
        ''' Public constructor for a standalone table: the name is set first so the table is "Food"
        ''' from the start, and BeginInit and EndInit wrap InitClass so building the columns counts
        ''' as one initialization step.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Food"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Builds a table from another table's settings for use inside a data set. Prefix, minimum
        ''' capacity and display expression are copied unconditionally. Case sensitivity, locale and
        ''' namespace are copied only when the source differs from its own DataSet, so matching
        ''' values are inherited from the set this table joins. Columns and rows are not copied
        ''' here, and table.DataSet is read without a check, so the source must belong to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name text, so two distinct CultureInfo objects
            ' for the same culture count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Hidden from designer property grids; it is just the row count, so 0 for an empty table.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes the Rows collection directly, so an index outside 0 to Count minus 1 throws
        ''' there; the cast holds because NewRowFromBuilder makes every row a FoodRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As FoodRow
            Get
                Return CType(Me.Rows(index), FoodRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets For Each run over the table itself, yielding the same FoodRow objects as Rows, in
        ''' Rows order and typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance and gives it this table's schema
        ''' but no rows. InitVars then re-reads the column fields by name from the copy's own
        ''' Columns, so the typed column properties on the copy point at the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FoodDataTable = CType(MyBase.Clone, FoodDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Supplies the instance the base class fills when cloning, so copies keep the
        ''' FoodDataTable type and its typed members.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FoodDataTable()
        End Function

        ''' <summary>
        ''' Each column property returns a cached field set when the columns are built and refreshed
        ''' by InitVars after Clone; use these objects when indexing rows, since they are the
        ''' columns of this exact table.
        ''' </summary>
        Public ReadOnly Property FoodGroupIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodGroupID
            End Get
        End Property

        Public ReadOnly Property FoodCategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodCategoryID
            End Get
        End Property

        Public ReadOnly Property FoodIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodID
            End Get
        End Property

        Public ReadOnly Property FoodNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodName
            End Get
        End Property

        Public ReadOnly Property MOISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOIS
            End Get
        End Property

        Public ReadOnly Property ENERGYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENERGY
            End Get
        End Property

        Public ReadOnly Property ENERGYDFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENERGYDF
            End Get
        End Property

        Public ReadOnly Property PROTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROT
            End Get
        End Property

        Public ReadOnly Property FATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT
            End Get
        End Property

        Public ReadOnly Property CHOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHO
            End Get
        End Property

        Public ReadOnly Property TOTSUGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTSUG
            End Get
        End Property

        Public ReadOnly Property STARCHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTARCH
            End Get
        End Property

        Public ReadOnly Property DFUNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDFUN
            End Get
        End Property

        Public ReadOnly Property PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnP
            End Get
        End Property

        Public ReadOnly Property RETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRET
            End Get
        End Property

        Public ReadOnly Property CHOLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHOL
            End Get
        End Property

        Public ReadOnly Property KColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnK
            End Get
        End Property

        Public ReadOnly Property CAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCA
            End Get
        End Property

        Public ReadOnly Property MGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMG
            End Get
        End Property

        Public ReadOnly Property FEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFE
            End Get
        End Property

        Public ReadOnly Property ZNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZN
            End Get
        End Property

        Public ReadOnly Property RETEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRETEQ
            End Get
        End Property

        Public ReadOnly Property BCAREQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBCAREQ
            End Get
        End Property

        Public ReadOnly Property B1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB1
            End Get
        End Property

        Public ReadOnly Property B2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB2
            End Get
        End Property

        Public ReadOnly Property NIACEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNIACEQ
            End Get
        End Property

        Public ReadOnly Property B3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB3
            End Get
        End Property

        Public ReadOnly Property NIACDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNIACDER
            End Get
        End Property

        Public ReadOnly Property FOLTOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOLTOT
            End Get
        End Property

        Public ReadOnly Property VITCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVITC
            End Get
        End Property

        Public ReadOnly Property ETOHMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnETOHM
            End Get
        End Property

        Public ReadOnly Property TOTSATFDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTSATFD
            End Get
        End Property

        Public ReadOnly Property TOTMONOFDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTMONOFD
            End Get
        End Property

        Public ReadOnly Property TOTPOLYFDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTPOLYFD
            End Get
        End Property

        Public ReadOnly Property SODIUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSODIUM
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add checks the table's constraints and raises the changing and changed events; a
        ''' row that already belongs to a table, this one included, is rejected with an exception.
        ''' </summary>
        Public Sub AddFoodRow(ByVal row As FoodRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row comes back detached and carries column defaults; it joins the table only through
        ''' AddFoodRow. The cast holds because NewRow builds it through NewRowFromBuilder.
        ''' </summary>
        Public Function NewFoodRow() As FoodRow
            Return CType(Me.NewRow(), FoodRow)
        End Function

        ''' <summary>
        ''' Rows.Find looks the value up in the table's primary key and returns Nothing when no row
        ''' has that ID. The one-element array means the key must be a single column, and Find
        ''' throws if the table has no primary key.
        ''' </summary>
        Public Function FindByFoodID(ByVal foodID As String) As FoodRow
            Return CType(Me.Rows.Find(New Object() {foodID}), FoodRow)
        End Function

        ''' <summary>
        ''' The factory that NewRow and row loading use for every row, making each one a FoodRow,
        ''' which the casts in Item, NewFoodRow, FindByFoodID and the event overrides depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FoodRow(builder)
        End Function

        ''' <summary>
        ''' Reports the row type to the base DataTable, which uses it when allocating arrays of
        ''' rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FoodRow)
        End Function

        ''' <summary>
        ''' The base call runs first, so plain RowChanged handlers see the change before
        ''' FoodRowChanged handlers; both get the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FoodRowChanged(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before the change is applied; an exception thrown by a FoodRowChanging handler
        ''' propagates to the code that set the value or added the row.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FoodRowChanging(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub

        ''' <summary>
        ''' By now the row is in the Deleted state, so handlers reading its current values throw;
        ''' they must ask for DataRowVersion.Original instead.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FoodRowDeleted(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub

        ''' <summary>
        ''' Runs before the row is marked deleted, so handlers here can still read its current
        ''' values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FoodRowDeleting(Me, New FoodRowChangeEvent(CType(e.Row, FoodRow), e.Action))
        End Sub
    End Class

    Partial Public Class FoodRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class FoodCategoryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields are created by InitClass for a new table and re-read by InitVars after
        ''' Clone; every typed column property returns one of them.
        ''' </summary>
        Private columnFoodGroupID As Global.System.Data.DataColumn
        Private columnFoodCategoryID As Global.System.Data.DataColumn
        Private columnFoodCategory As Global.System.Data.DataColumn
        ''' <summary>
        ''' Raised by the OnRow overrides below, in the same order and with the same arguments as
        ''' FoodDataTable's events.
        ''' </summary>
        Public Event FoodCategoryRowChanged As FoodCategoryRowChangeEventHandler
        Public Event FoodCategoryRowChanging As FoodCategoryRowChangeEventHandler
        Public Event FoodCategoryRowDeleted As FoodCategoryRowChangeEventHandler
        Public Event FoodCategoryRowDeleting As FoodCategoryRowChangeEventHandler

        ''' <summary>
        ''' Sets the name "FoodCategory" and builds the three columns and the primary key inside one
        ''' BeginInit and EndInit pair.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "FoodCategory"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Follows the same copying rule as FoodDataTable's table-based constructor: prefix,
        ''' capacity and display expression unconditionally, and the other three only where they
        ''' differ from the source's DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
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

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same clone steps as FoodDataTable; InitVars re-reads all three columns by name on the
        ''' copy.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FoodCategoryDataTable = CType(MyBase.Clone, FoodCategoryDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FoodCategoryDataTable()
        End Function

        Public ReadOnly Property FoodGroupIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodGroupID
            End Get
        End Property

        Public ReadOnly Property FoodCategoryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodCategoryID
            End Get
        End Property

        Public ReadOnly Property FoodCategoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodCategory
            End Get
        End Property

        ''' <summary>
        ''' Adding a row whose FoodCategoryID is DBNull or already present fails, because InitClass
        ''' makes that column non-null, unique and the primary key.
        ''' </summary>
        Public Sub AddFoodCategoryRow(ByVal row As FoodCategoryRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewFoodCategoryRow() As FoodCategoryRow
            Return CType(Me.NewRow(), FoodCategoryRow)
        End Function

        ''' <summary>
        ''' Searches the primary key set in InitClass; returns Nothing when no category has the ID,
        ''' so callers must test the result before using it.
        ''' </summary>
        Public Function FindByFoodCategoryID(ByVal foodCategoryID As String) As FoodCategoryRow
            Return CType(Me.Rows.Find(New Object() {foodCategoryID}), FoodCategoryRow)
        End Function

        ''' <summary>
        ''' Makes every row in this table a FoodCategoryRow, which the casts in Item,
        ''' NewFoodCategoryRow, FindByFoodCategoryID and the event overrides rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FoodCategoryRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FoodCategoryRow)
        End Function

        ''' <summary>
        ''' Looks each column up by name, so these names must match those used in InitClass; a name
        ''' with no column leaves the field Nothing rather than throwing, and the failure only shows
        ''' later when that column property is used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnFoodGroupID = MyBase.Columns("FoodGroupID")
            Me.columnFoodCategoryID = MyBase.Columns("FoodCategoryID")
            Me.columnFoodCategory = MyBase.Columns("FoodCategory")
        End Sub

        ''' <summary>
        ''' FoodGroupID and FoodCategory accept any string or DBNull, while FoodCategoryID must have
        ''' a value and be unique. For example, adding two rows that both have FoodCategoryID "A"
        ''' fails on the second Rows.Add with a ConstraintException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnFoodGroupID = New Global.System.Data.DataColumn("FoodGroupID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodGroupID)
            Me.columnFoodCategoryID = New Global.System.Data.DataColumn("FoodCategoryID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnFoodCategoryID.AllowDBNull = False
            Me.columnFoodCategoryID.Unique = True
            MyBase.Columns.Add(Me.columnFoodCategoryID)
            Me.columnFoodCategory = New Global.System.Data.DataColumn("FoodCategory", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodCategory)
            ' PrimaryKey is assigned after the column is in Columns, since a key can only use the
            ' table's own columns; it is what makes Rows.Find in FindByFoodCategoryID work.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnFoodCategoryID}
        End Sub

        ''' <summary>
        ''' Base RowChanged handlers run before FoodCategoryRowChanged handlers, as in
        ''' FoodDataTable.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FoodCategoryRowChanged(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FoodCategoryRowChanging(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already marked Deleted when this fires, so handlers must read
        ''' DataRowVersion.Original.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FoodCategoryRowDeleted(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FoodCategoryRowDeleting(Me, New FoodCategoryRowChangeEvent(CType(e.Row, FoodCategoryRow), e.Action))
        End Sub
    End Class

    Partial Public Class FoodCategoryRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class FoodGroupsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        ''' <summary>
        ''' Builds the "FoodGroups" table the same way as the other typed tables, with InitClass
        ''' between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "FoodGroups"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Same settings copy as the other tables' table-based constructors; columns are not
        ''' copied.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row here a FoodGroupsRow; a bad
        ''' index throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As FoodGroupsRow
            Get
                Return CType(Me.Rows(index), FoodGroupsRow)
            End Get
        End Property

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars after the base Clone rebinds FoodGroupID and FoodGroup to the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FoodGroupsDataTable = CType(MyBase.Clone, FoodGroupsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FoodGroupsDataTable()
        End Function

        Public ReadOnly Property FoodGroupIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodGroupID
            End Get
        End Property

        Public ReadOnly Property FoodGroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoodGroup
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add applies whatever constraints the table has and raises the row events; a row
        ''' already in a table is rejected.
        ''' </summary>
        Public Sub AddFoodGroupsRow(ByVal row As FoodGroupsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row; it must be passed to AddFoodGroupsRow to join the table.
        ''' </summary>
        Public Function NewFoodGroupsRow() As FoodGroupsRow
            Return CType(Me.NewRow(), FoodGroupsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FoodGroupsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FoodGroupsRow)
        End Function

        ''' <summary>
        ''' Name lookups return Nothing for a missing column, so a renamed column breaks the typed
        ''' properties silently until they are used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnFoodGroupID = MyBase.Columns("FoodGroupID")
            Me.columnFoodGroup = MyBase.Columns("FoodGroup")
        End Sub
    End Class

    Partial Public Class FoodGroupsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Writes DBNull rather than Nothing so IsNull reports the column as empty; it reaches the
        ''' column through the owning table held in tableFoodGroups.
        ''' </summary>
        Public Sub SetFoodGroupIDNull()
            Me(Me.tableFoodGroups.FoodGroupIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Partial Public Class ServeSizeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        ''' <summary>
        ''' Lets the base Clone produce a ServeSizeDataTable rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ServeSizeDataTable()
        End Function

        ''' <summary>
        ''' Only ServeSizeID is constrained: it is an Integer that must be present and unique, so
        ''' two serve sizes cannot share an ID even for different foods. GramWeight is Decimal, so a
        ''' weight such as 28.35 keeps its exact decimal digits, and the other columns are strings
        ''' that accept DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnFoodGroupID = New Global.System.Data.DataColumn("FoodGroupID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodGroupID)
            Me.columnFoodCategoryID = New Global.System.Data.DataColumn("FoodCategoryID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodCategoryID)
            Me.columnFoodID = New Global.System.Data.DataColumn("FoodID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodID)
            Me.columnServeSizeID = New Global.System.Data.DataColumn("ServeSizeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.columnServeSizeID.AllowDBNull = False
            Me.columnServeSizeID.Unique = True
            MyBase.Columns.Add(Me.columnServeSizeID)
            Me.columnMeasure = New Global.System.Data.DataColumn("Measure", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeasure)
            Me.columnGramWeight = New Global.System.Data.DataColumn("GramWeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGramWeight)
            ' Making ServeSizeID the key lets Rows.Find look rows up by it; it is set last, once
            ' the column is in Columns.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnServeSizeID}
        End Sub

        ''' <summary>
        ''' Base RowChanged handlers run first, then the typed event gets the same row cast to
        ''' ServeSizeRow along with the action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ServeSizeRowChanged(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception from a ServeSizeRowChanging handler propagates to the code making the
        ''' change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ServeSizeRowChanging(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already Deleted here; handlers must read its Original version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ServeSizeRowDeleted(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires while the row's current values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ServeSizeRowDeleting(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub
    End Class

    Partial Public Class ServeSizeRow
        Inherits Global.System.Data.DataRow
    End Class

End Class
End Namespace
