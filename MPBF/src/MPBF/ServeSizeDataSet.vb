' Keeps serving sizes in memory as a typed ADO.NET DataSet. Its single table links an integer key
' to a food code of up to 8 characters, a measure text of up to 255 characters and a gram weight
' held as Decimal. The DataSet constructor builds the table, and the table builds its four columns
' and primary key, caching them in fields. The InitVars methods re-read those fields by name after
' a clone or after a table or relation is removed. Every row is a ServeSizeRow whose properties
' use the cached columns and convert DBNull reads into StrongTypingException.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the ServeSize table, filled and saved by the ServeSizeDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class ServeSizeDataSet
    Inherits DataSet
    ''' <summary>
    ''' Set by InitClass and re-read by InitVars. It becomes Nothing once the table named
    ''' "ServeSize" is no longer in Tables.
    ''' </summary>
    Private tableServeSize As ServeSizeDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than the
    ''' reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ServeSize() As ServeSizeDataTable
        Get
            Return Me.tableServeSize
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit wrap the construction as one initialization of the DataSet.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As ServeSizeDataSet = CType(MyBase.Clone, ServeSizeDataSet)
        ' The lookup inside InitVars uses the literal "ServeSize", so that name must match the
        ' TableName set in the table constructor.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Rebinds the table field and, if the table exists, its column fields. A missing table gives
    ''' Nothing and skips the inner call.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableServeSize = CType(Me.Tables("ServeSize"), ServeSizeDataTable)
        If (Not (Me.tableServeSize) Is Nothing) Then
            Me.tableServeSize.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs for both the Tables and the Relations collections. Only a removal can leave the cached
    ''' table field stale, so additions are ignored.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace are used for the DataSet's XML form.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ServeSizeDataSet"
        Me.Namespace = "http://www.tempuri.org/ServeSize"
        Me.tableServeSize = New ServeSizeDataTable()
        Me.Tables.Add(Me.tableServeSize)
    End Sub

    ''' <summary>
    ''' Handler type for the four typed row events, carrying the typed row and its DataRowAction.
    ''' </summary>
    Public Delegate Sub ServeSizeRowChangeEventHandler(ByVal sender As Object, ByVal e As ServeSizeRowChangeEvent)

    <Serializable()> Public Class ServeSizeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' InitClass fills these four fields and InitVars re-binds them by name after Clone. Every
        ''' ServeSizeRow accessor reads through them.
        ''' </summary>
        Private columnServeSizeID As DataColumn
        Private columnFoodID As DataColumn
        Private columnMeasure As DataColumn
        Private columnGramWeight As DataColumn

        Public Event ServeSizeRowChanged As ServeSizeRowChangeEventHandler
        Public Event ServeSizeRowChanging As ServeSizeRowChangeEventHandler
        Public Event ServeSizeRowDeleted As ServeSizeRowChangeEventHandler
        Public Event ServeSizeRowDeleting As ServeSizeRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ServeSize"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows marked Deleted that are still awaiting AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Takes a position in Rows, not a ServeSizeID. An out-of-range position throws from the
        ''' row collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ServeSizeRow
            Get
                Return CType(Me.Rows(index), ServeSizeRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates untyped rows, Deleted ones included. Reading current values from a Deleted
        ''' row throws.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema without rows, starting from CreateInstance.
            ' InitVars then points the clone's column fields at its own columns.
            Dim cln As ServeSizeDataTable = CType(MyBase.Clone, ServeSizeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Gives the base Clone and Copy a typed instance to start from. Its constructor builds
            ' new columns.
            Return New ServeSizeDataTable()
        End Function

        Public ReadOnly Property ServeSizeIDColumn() As DataColumn
            Get
                Return Me.columnServeSizeID
            End Get
        End Property

        Public ReadOnly Property FoodIDColumn() As DataColumn
            Get
                Return Me.columnFoodID
            End Get
        End Property

        Public ReadOnly Property MeasureColumn() As DataColumn
            Get
                Return Me.columnMeasure
            End Get
        End Property

        Public ReadOnly Property GramWeightColumn() As DataColumn
            Get
                Return Me.columnGramWeight
            End Get
        End Property

        ''' <summary>
        ''' The row must have been made by this table's NewServeSizeRow and not yet added. Adding
        ''' checks the non-null, unique ServeSizeID.
        ''' </summary>
        Public Overloads Sub AddServeSizeRow(ByVal row As ServeSizeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow builds the row through NewRowFromBuilder, so the cast holds. The row stays
        ''' detached until it is added.
        ''' </summary>
        Public Function NewServeSizeRow() As ServeSizeRow
            Return CType(Me.NewRow(), ServeSizeRow)
        End Function

        ''' <summary>
        ''' Rows.Remove deletes and accepts at once, leaving no Deleted row for a later save to
        ''' send. Use the row's Delete when the removal must be persisted.
        ''' </summary>
        Public Sub RemoveServeSizeRow(ByVal row As ServeSizeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key index and returns Nothing for an unknown ID. Unsaved rows are found
        ''' by their negative IDs.
        ''' </summary>
        Public Function FindByServeSizeID(ByVal serveSizeID As Integer) As ServeSizeRow
            Return CType(Me.Rows.Find(New Object() {serveSizeID}), ServeSizeRow)
        End Function

        ''' <summary>
        ''' All rows of this table, including those added while filling, are built here, so the
        ''' casts to ServeSizeRow in this file hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ServeSizeRow(builder)
        End Function

        ''' <summary>
        ''' Reports the row type to the base class for the arrays of rows it creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ServeSizeRow)
        End Function

        ''' <summary>
        ''' A column missing under its name leaves the field Nothing, and every accessor that uses
        ''' that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnServeSizeID = MyBase.Columns("ServeSizeID")
            Me.columnFoodID = MyBase.Columns("FoodID")
            Me.columnMeasure = MyBase.Columns("Measure")
            Me.columnGramWeight = MyBase.Columns("GramWeight")
        End Sub

        Private Sub InitClass()
            Me.columnServeSizeID = New DataColumn("ServeSizeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnServeSizeID.AllowDBNull = False
            Me.columnServeSizeID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnServeSizeID.AutoIncrement = True
            ' Seed -1 and step -1 hand out -1, then -2, then -3 to successive new rows.
            Me.columnServeSizeID.AutoIncrementSeed = -1
            Me.columnServeSizeID.AutoIncrementStep = -1
            Me.columnServeSizeID.Caption = "Serve Size ID"
            Me.Columns.Add(Me.columnServeSizeID)
            ' FoodID is text, not a number. Assigning more than 8 characters throws
            ' ArgumentException.
            Me.columnFoodID = New DataColumn("FoodID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFoodID.Caption = "Food ID"
            Me.columnFoodID.MaxLength = 8
            Me.Columns.Add(Me.columnFoodID)
            Me.columnMeasure = New DataColumn("Measure", GetType(System.String), Nothing, MappingType.Element)
            ' No Caption is set here, so Caption falls back to the column name, "Measure".
            Me.columnMeasure.MaxLength = 255
            Me.Columns.Add(Me.columnMeasure)
            ' Gram weights are Decimal, so fractional weights are kept without binary rounding.
            Me.columnGramWeight = New DataColumn("GramWeight", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnGramWeight.Caption = "Gram Weight"
            Me.Columns.Add(Me.columnGramWeight)
            ' The key backs Rows.Find in FindByServeSizeID.
            Me.PrimaryKey = New DataColumn() {Me.columnServeSizeID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call runs first, so untyped RowChanged subscribers hear of the change
            ' before the typed event is raised.
            MyBase.OnRowChanged(e)
            RaiseEvent ServeSizeRowChanged(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ServeSizeRowChanging(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The row is already Deleted when this event fires, so handlers can only read its
            ' Original values.
            RaiseEvent ServeSizeRowDeleted(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Fires before deletion, while the row's current values are still readable.
            MyBase.OnRowDeleting(e)
            RaiseEvent ServeSizeRowDeleting(Me, New ServeSizeRowChangeEvent(CType(e.Row, ServeSizeRow), e.Action))
        End Sub
    End Class

    Public Class ServeSizeRow
        Inherits DataRow
        ''' <summary>
        ''' Cached at construction so that every accessor can reach its column directly.
        ''' </summary>
        Private tableServeSize As ServeSizeDataTable

        ''' <summary>
        ''' Friend access means only the table's NewRowFromBuilder creates rows.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableServeSize = CType(Me.Table, ServeSizeDataTable)
        End Sub

        Public Property ServeSizeID() As Integer
            Get
                ' There is no DBNull guard here because the column disallows nulls.
                Return CType(Me(Me.tableServeSize.ServeSizeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableServeSize.ServeSizeIDColumn) = value
            End Set
        End Property

        Public Function IsServeSizeIDNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.ServeSizeIDColumn)
        End Function

        Public Property FoodID() As String
            Get
                Try
                    ' Casting a DBNull value throws InvalidCastException, which becomes
                    ' StrongTypingException with the cast error as its inner exception. Test
                    ' IsFoodIDNull first to avoid it.
                    Return CType(Me(Me.tableServeSize.FoodIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableServeSize.FoodIDColumn) = value
            End Set
        End Property

        Public Function IsFoodIDNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.FoodIDColumn)
        End Function

        Public Sub SetFoodIDNull()
            ' Writing DBNull is what makes IsFoodIDNull return True.
            Me(Me.tableServeSize.FoodIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Measure() As String
            Get
                Try
                    ' Same guard as FoodID. Measure has no AllowDBNull setting, so null values are
                    ' possible.
                    Return CType(Me(Me.tableServeSize.MeasureColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Measure because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableServeSize.MeasureColumn) = value
            End Set
        End Property

        Public Function IsMeasureNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.MeasureColumn)
        End Function

        Public Sub SetMeasureNull()
            Me(Me.tableServeSize.MeasureColumn) = System.Convert.DBNull
        End Sub

        Public Property GramWeight() As Decimal
            Get
                Try
                    ' A stored DBNull weight makes this cast fail, and the failure surfaces as
                    ' StrongTypingException.
                    Return CType(Me(Me.tableServeSize.GramWeightColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value GramWeight because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableServeSize.GramWeightColumn) = value
            End Set
        End Property

        Public Function IsGramWeightNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.GramWeightColumn)
        End Function

        Public Sub SetGramWeightNull()
            ' Clears the weight by storing DBNull, after which the GramWeight getter throws until
            ' a value is set.
            Me(Me.tableServeSize.GramWeightColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event argument that pairs the typed row with the DataRowAction behind the event.
    ''' </summary>
    Public Class ServeSizeRowChangeEvent
        Inherits EventArgs
        Private eventRow As ServeSizeRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Captures the row and action when the event is raised. Both are exposed read-only.
        ''' </summary>
        Public Sub New(ByVal row As ServeSizeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ServeSizeRow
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
