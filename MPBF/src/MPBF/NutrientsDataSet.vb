' Holds nutrient definitions in memory as a typed ADO.NET DataSet with one table, putting typed
' rows, columns and change events over the untyped DataTable API. The DataSet builds its single
' table in InitClass and keeps it in a field, and the table builds its five columns and primary
' key the same way. Rows reach their values through the column fields cached on the table. After
' Clone or a table removal, InitVars must re-read the table and column fields by name, or the
' typed accessors would point at another object's schema. Each row event of the base table is
' raised again as a typed event carrying the NutrientsRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Nutrients table, filled and saved by the NutrientsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class NutrientsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table returned by Nutrients; set by InitClass, refreshed by InitVars, and Nothing
    ''' once the table has been removed from Tables.
    ''' </summary>
    Private tableNutrients As NutrientsDataTable

    ''' <summary>
    ''' Content visibility makes the designer persist the table's contents rather than the table
    ''' object itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Nutrients() As NutrientsDataTable
        Get
            Return Me.tableNutrients
        End Get
    End Property

    ''' <summary>
    ''' The schema is built between BeginInit and EndInit, so the DataSet is in its initializing
    ''' state while the table is added.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As NutrientsDataSet = CType(MyBase.Clone, NutrientsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by the name "Nutrients" and then has the table look up its columns; a
    ''' missing table leaves the field Nothing and skips the column step instead of failing.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableNutrients = CType(Me.Tables("Nutrients"), NutrientsDataTable)
        If (Not (Me.tableNutrients) Is Nothing) Then
            Me.tableNutrients.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals refresh the cache, so after Tables.Remove the Nutrients property returns
    ''' Nothing. Added tables or relations are ignored here, so a table added later under the same
    ''' name stays unseen until InitVars runs again, for example through Clone.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The DataSet name and namespace set here are the ones used when the DataSet is written to or
    ''' read from XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "NutrientsDataSet"
        Me.Namespace = "http://www.tempuri.org/Nutrients"
        Me.tableNutrients = New NutrientsDataTable()
        Me.Tables.Add(Me.tableNutrients)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events of NutrientsDataTable.
    ''' </summary>
    Public Delegate Sub NutrientsRowChangeEventHandler(ByVal sender As Object, ByVal e As NutrientsRowChangeEvent)

    ''' <summary>
    ''' Typed table whose five columns are held in fields so row accessors need no lookup by name;
    ''' NutrientID is the unique, non-null primary key.
    ''' </summary>
    <Serializable()> Public Class NutrientsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields are filled once by InitClass and re-read by name in InitVars; NutrientsRow
        ''' reads and writes every value through them.
        ''' </summary>
        Private columnNutrientID As DataColumn
        Private columnNutrientDescription As DataColumn
        Private columnNutrientDescriptionLong As DataColumn
        Private columnNutrientScale As DataColumn
        Private columnNutrientDecimalPlaces As DataColumn

        ''' <summary>
        ''' Each of these events is raised after the matching DataTable event, with the row already
        ''' cast to NutrientsRow.
        ''' </summary>
        Public Event NutrientsRowChanged As NutrientsRowChangeEventHandler
        Public Event NutrientsRowChanging As NutrientsRowChangeEventHandler
        Public Event NutrientsRowDeleted As NutrientsRowChangeEventHandler
        Public Event NutrientsRowDeleting As NutrientsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Nutrients"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Same number as Rows.Count; hidden from the property browser.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows directly, so an index outside 0 to Count - 1 throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As NutrientsRow
            Get
                Return CType(Me.Rows(index), NutrientsRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets For Each run over the table; items come back typed as Object but are NutrientsRow
        ''' instances, because NewRowFromBuilder builds every row.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone creates the copy through CreateInstance, so the cast to
        ''' NutrientsDataTable holds; InitVars then points the column fields at the copy's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As NutrientsDataTable = CType(MyBase.Clone, NutrientsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New NutrientsDataTable()
        End Function

        Public ReadOnly Property NutrientIDColumn() As DataColumn
            Get
                Return Me.columnNutrientID
            End Get
        End Property

        Public ReadOnly Property NutrientDescriptionColumn() As DataColumn
            Get
                Return Me.columnNutrientDescription
            End Get
        End Property

        Public ReadOnly Property NutrientDescriptionLongColumn() As DataColumn
            Get
                Return Me.columnNutrientDescriptionLong
            End Get
        End Property

        Public ReadOnly Property NutrientScaleColumn() As DataColumn
            Get
                Return Me.columnNutrientScale
            End Get
        End Property

        Public ReadOnly Property NutrientDecimalPlacesColumn() As DataColumn
            Get
                Return Me.columnNutrientDecimalPlaces
            End Get
        End Property

        ''' <summary>
        ''' A row whose NutrientID is already in the table breaks the unique primary key and throws
        ''' ConstraintException; a row that already belongs to another table is rejected by
        ''' Rows.Add.
        ''' </summary>
        Public Overloads Sub AddNutrientsRow(ByVal row As NutrientsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row with this table's schema; it becomes part of the table only when
        ''' passed to AddNutrientsRow.
        ''' </summary>
        Public Function NewNutrientsRow() As NutrientsRow
            Return CType(Me.NewRow(), NutrientsRow)
        End Function

        Public Sub RemoveNutrientsRow(ByVal row As NutrientsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches through the primary key set in InitClass; returns Nothing when no row has that
        ''' ID, so FindByNutrientID(7) on a table without ID 7 gives Nothing.
        ''' </summary>
        Public Function FindByNutrientID(ByVal nutrientID As Integer) As NutrientsRow
            Return CType(Me.Rows.Find(New Object() {nutrientID}), NutrientsRow)
        End Function

        ''' <summary>
        ''' This override makes NewRow and row loading build NutrientsRow objects, which every cast
        ''' to NutrientsRow in this file depends on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New NutrientsRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable which row type to use when it creates arrays of rows, such as the result
        ''' of Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(NutrientsRow)
        End Function

        ''' <summary>
        ''' Rebinds the column fields by name, for use after Clone; a column missing under these
        ''' names leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNutrientID = MyBase.Columns("NutrientID")
            Me.columnNutrientDescription = MyBase.Columns("NutrientDescription")
            Me.columnNutrientDescriptionLong = MyBase.Columns("NutrientDescriptionLong")
            Me.columnNutrientScale = MyBase.Columns("NutrientScale")
            Me.columnNutrientDecimalPlaces = MyBase.Columns("NutrientDecimalPlaces")
        End Sub

        ''' <summary>
        ''' The order of Columns.Add fixes the column ordinals. MaxLength is checked on assignment:
        ''' a NutrientScale of five characters such as "abcde" exceeds the limit of 4 and throws
        ''' ArgumentException. NutrientDecimalPlaces is held as Int16.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNutrientID = New DataColumn("NutrientID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnNutrientID.AllowDBNull = False
            Me.columnNutrientID.Unique = True
            Me.columnNutrientID.Caption = "Nutrient ID"
            Me.Columns.Add(Me.columnNutrientID)
            Me.columnNutrientDescription = New DataColumn("NutrientDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnNutrientDescription.Caption = "Nutrient Description"
            Me.columnNutrientDescription.MaxLength = 10
            Me.Columns.Add(Me.columnNutrientDescription)
            Me.columnNutrientDescriptionLong = New DataColumn("NutrientDescriptionLong", GetType(System.String), Nothing, MappingType.Element)
            Me.columnNutrientDescriptionLong.Caption = "Nutrient Description Long"
            Me.columnNutrientDescriptionLong.MaxLength = 50
            Me.Columns.Add(Me.columnNutrientDescriptionLong)
            Me.columnNutrientScale = New DataColumn("NutrientScale", GetType(System.String), Nothing, MappingType.Element)
            Me.columnNutrientScale.Caption = "Nutrient Scale"
            Me.columnNutrientScale.MaxLength = 4
            Me.Columns.Add(Me.columnNutrientScale)
            Me.columnNutrientDecimalPlaces = New DataColumn("NutrientDecimalPlaces", GetType(System.Int16), Nothing, MappingType.Element)
            Me.columnNutrientDecimalPlaces.Caption = "Nutrient Decimal Places"
            Me.Columns.Add(Me.columnNutrientDecimalPlaces)
            ' The primary key is what lets Rows.Find work in FindByNutrientID.
            Me.PrimaryKey = New DataColumn() {Me.columnNutrientID}
        End Sub

        ''' <summary>
        ''' The base call comes first, so handlers of the plain RowChanged event run before
        ''' NutrientsRowChanged; the other three overrides keep the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent NutrientsRowChanged(Me, New NutrientsRowChangeEvent(CType(e.Row, NutrientsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent NutrientsRowChanging(Me, New NutrientsRowChangeEvent(CType(e.Row, NutrientsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent NutrientsRowDeleted(Me, New NutrientsRowChangeEvent(CType(e.Row, NutrientsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent NutrientsRowDeleting(Me, New NutrientsRowChangeEvent(CType(e.Row, NutrientsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties read and write values through the column fields of the table that
    ''' created it.
    ''' </summary>
    Public Class NutrientsRow
        Inherits DataRow
        ''' <summary>
        ''' Taken from Me.Table at construction so accessors reach the columns without a lookup by
        ''' name.
        ''' </summary>
        Private tableNutrients As NutrientsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableNutrients = CType(Me.Table, NutrientsDataTable)
        End Sub

        ''' <summary>
        ''' Unlike the other properties, no StrongTypingException wrapper is used; NutrientID is
        ''' declared with AllowDBNull False.
        ''' </summary>
        Public Property NutrientID() As Integer
            Get
                Return CType(Me(Me.tableNutrients.NutrientIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableNutrients.NutrientIDColumn) = value
            End Set
        End Property

        Public Function IsNutrientIDNull() As Boolean
            Return Me.IsNull(Me.tableNutrients.NutrientIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value makes the cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException, so callers check IsNutrientDescriptionNull first; the other
        ''' nullable properties follow the same pattern.
        ''' </summary>
        Public Property NutrientDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableNutrients.NutrientDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NutrientDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableNutrients.NutrientDescriptionColumn) = value
            End Set
        End Property

        Public Function IsNutrientDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableNutrients.NutrientDescriptionColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which the getter throws StrongTypingException until a new string is
        ''' set.
        ''' </summary>
        Public Sub SetNutrientDescriptionNull()
            Me(Me.tableNutrients.NutrientDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property NutrientDescriptionLong() As String
            Get
                Try
                    Return CType(Me(Me.tableNutrients.NutrientDescriptionLongColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NutrientDescriptionLong because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableNutrients.NutrientDescriptionLongColumn) = value
            End Set
        End Property

        Public Function IsNutrientDescriptionLongNull() As Boolean
            Return Me.IsNull(Me.tableNutrients.NutrientDescriptionLongColumn)
        End Function

        Public Sub SetNutrientDescriptionLongNull()
            Me(Me.tableNutrients.NutrientDescriptionLongColumn) = System.Convert.DBNull
        End Sub

        Public Property NutrientScale() As String
            Get
                Try
                    Return CType(Me(Me.tableNutrients.NutrientScaleColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NutrientScale because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableNutrients.NutrientScaleColumn) = value
            End Set
        End Property

        Public Function IsNutrientScaleNull() As Boolean
            Return Me.IsNull(Me.tableNutrients.NutrientScaleColumn)
        End Function

        Public Sub SetNutrientScaleNull()
            Me(Me.tableNutrients.NutrientScaleColumn) = System.Convert.DBNull
        End Sub

        Public Property NutrientDecimalPlaces() As Short
            Get
                Try
                    Return CType(Me(Me.tableNutrients.NutrientDecimalPlacesColumn), Short)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NutrientDecimalPlaces because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tableNutrients.NutrientDecimalPlacesColumn) = value
            End Set
        End Property

        Public Function IsNutrientDecimalPlacesNull() As Boolean
            Return Me.IsNull(Me.tableNutrients.NutrientDecimalPlacesColumn)
        End Function

        Public Sub SetNutrientDecimalPlacesNull()
            Me(Me.tableNutrients.NutrientDecimalPlacesColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data that pairs the affected row with the DataRowAction of the underlying DataTable
    ''' event, such as Add, Change or Delete.
    ''' </summary>
    Public Class NutrientsRowChangeEvent
        Inherits EventArgs
        Private eventRow As NutrientsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As NutrientsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As NutrientsRow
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
