' Wraps a three-column table, an integer ID with option name and value strings, in a strongly
' typed DataSet. The DataSet's InitClass creates the table, whose InitClass builds the columns and
' primary key; after cloning, deserialization or removal of a table or relation, the InitVars
' calls re-find the table and its columns by name so the cached fields match this instance. Rows
' reach their columns through the table they cache when built, and the table re-raises each base
' row event as a typed event.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class DBOptionsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Holds the only typed table; InitVars sets it to Nothing once no table named DBOptions
    ''' remains in Tables.
    ''' </summary>
    Private tableDBOptions As DBOptionsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property DBOptions() As DBOptionsDataTable
        Get
            Return Me.tableDBOptions
        End Get
    End Property

    ''' <summary>
    ''' Schema setup sits between BeginInit and EndInit, and the removal handlers are attached only
    ''' after the table has been added.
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
    ''' Binary input already carries the restored tables, so only the field is rebound; for XML
    ''' input InitClass first creates the typed table and columns, then GetSerializationData reads
    ''' the stored schema and data. Handlers are attached in both cases.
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
    ''' Base DataSet hook for setting up the derived schema; it runs InitClass without attaching the
    ''' removal handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The copy made by the base Clone is of this type, and InitVars points its table and column
    ''' fields at its own objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As DBOptionsDataSet = CType(MyBase.Clone, DBOptionsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Neither collection is written by the designer; the DBOptions property, marked Content,
    ''' carries the table instead.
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
    ''' With initTable False only the table field is refreshed; the column step is also skipped when
    ''' the table is missing.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableDBOptions = CType(MyBase.Tables("DBOptions"), DBOptionsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableDBOptions) Is Nothing) Then
            Me.tableDBOptions.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Additions leave the cached fields valid, so only removals trigger a rebind.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the set and its XML namespace, then adds the typed table whose TableName is the key
    ''' InitVars searches for.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "DBOptionsDataSet"
        Me.Namespace = "http://www.tempuri.org/DBOptions"
        Me.tableDBOptions = New DBOptionsDataTable()
        MyBase.Tables.Add(Me.tableDBOptions)
    End Sub
    Public Delegate Sub DBOptionsRowChangeEventHandler(ByVal sender As Object, ByVal e As DBOptionsRowChangeEvent)

    ''' <summary>
    ''' Typed table; For Each over it walks Rows, and Item(i) casts Rows(i) to the typed row.
    ''' </summary>
    <Serializable()> Public Class DBOptionsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnDBOptionID As DataColumn
        Private columnDBOption As DataColumn
        Private columnDBOptionValue As DataColumn

        ''' <summary>
        ''' Each fires after the base On... method for the same change, carrying the typed row and
        ''' the action.
        ''' </summary>
        Public Event DBOptionsRowChanged As DBOptionsRowChangeEventHandler
        Public Event DBOptionsRowChanging As DBOptionsRowChangeEventHandler
        Public Event DBOptionsRowDeleted As DBOptionsRowChangeEventHandler
        Public Event DBOptionsRowDeleting As DBOptionsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "DBOptions"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns; InitVars binds the fields to them by name.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As DBOptionsRow
            Get
                Return CType(Me.Rows(index), DBOptionsRow)
            End Get
        End Property

        Public ReadOnly Property DBOptionIDColumn() As DataColumn
            Get
                Return Me.columnDBOptionID
            End Get
        End Property

        Public ReadOnly Property DBOptionColumn() As DataColumn
            Get
                Return Me.columnDBOption
            End Get
        End Property

        Public ReadOnly Property DBOptionValueColumn() As DataColumn
            Get
                Return Me.columnDBOptionValue
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As DBOptionsDataTable = CType(MyBase.Clone, DBOptionsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adding enforces the DBOptionID primary key, so a row whose ID is already present throws.
        ''' </summary>
        Public Overloads Sub AddDBOptionsRow(ByVal row As DBOptionsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Key lookup returns Nothing when no row matches; a row created locally and left unchanged
        ''' has a negative key, the first one answering to -1.
        ''' </summary>
        Public Function FindByDBOptionID(ByVal dBOptionID As Integer) As DBOptionsRow
            Return CType(Me.Rows.Find(New Object() {dBOptionID}), DBOptionsRow)
        End Function

        ''' <summary>
        ''' The cast holds because NewRow builds rows through NewRowFromBuilder; add the result with
        ''' AddDBOptionsRow.
        ''' </summary>
        Public Function NewDBOptionsRow() As DBOptionsRow
            Return CType(Me.NewRow, DBOptionsRow)
        End Function

        Public Sub RemoveDBOptionsRow(ByVal row As DBOptionsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DBOptionsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DBOptionsRow)
        End Function

        ''' <summary>
        ''' A column name missing from Columns leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnDBOptionID = MyBase.Columns("DBOptionID")
            Me.columnDBOption = MyBase.Columns("DBOption")
            Me.columnDBOptionValue = MyBase.Columns("DBOptionValue")
        End Sub

        Private Sub InitClass()
            ' Seed -1 and step -1 number new rows -1, -2, -3, away from the non-negative IDs of
            ' loaded rows.
            Me.columnDBOptionID = New DataColumn("DBOptionID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnDBOptionID.AllowDBNull = False
            Me.columnDBOptionID.AutoIncrement = True
            Me.columnDBOptionID.AutoIncrementSeed = -1
            Me.columnDBOptionID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnDBOptionID)
            Me.columnDBOption = New DataColumn("DBOption", GetType(System.String), Nothing, MappingType.Element)
            ' Both string columns reject values longer than 50 characters.
            Me.columnDBOption.MaxLength = 50
            MyBase.Columns.Add(Me.columnDBOption)
            Me.columnDBOptionValue = New DataColumn("DBOptionValue", GetType(System.String), Nothing, MappingType.Element)
            Me.columnDBOptionValue.MaxLength = 50
            MyBase.Columns.Add(Me.columnDBOptionValue)
            ' This key backs FindByDBOptionID and the duplicate check on add.
            Me.PrimaryKey = New DataColumn() {Me.columnDBOptionID}
        End Sub

        ''' <summary>
        ''' Base handling runs first, then the typed event built from the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DBOptionsRowChanged(Me, New DBOptionsRowChangeEvent(CType(e.Row, DBOptionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DBOptionsRowChanging(Me, New DBOptionsRowChangeEvent(CType(e.Row, DBOptionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DBOptionsRowDeleted(Me, New DBOptionsRowChangeEvent(CType(e.Row, DBOptionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DBOptionsRowDeleting(Me, New DBOptionsRowChangeEvent(CType(e.Row, DBOptionsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row; DBOptionID reads without a catch since its column disallows DBNull, while
    ''' DBOption and DBOptionValue turn the InvalidCastException from a DBNull cell into
    ''' StrongTypingException.
    ''' </summary>
    Public Class DBOptionsRow
        Inherits DataRow
        Private tableDBOptions As DBOptionsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Cached so the accessors reach the column properties without casting Table on each
            ' call.
            Me.tableDBOptions = CType(Me.Table, DBOptionsDataTable)
        End Sub

        Public Property DBOptionID() As Integer
            Get
                Return CType(Me(Me.tableDBOptions.DBOptionIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDBOptions.DBOptionIDColumn) = value
            End Set
        End Property

        Public Function IsDBOptionIDNull() As Boolean
            Return Me.IsNull(Me.tableDBOptions.DBOptionIDColumn)
        End Function

        Public Sub SetDBOptionIDNull()
            Me(Me.tableDBOptions.DBOptionIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Test IsDBOptionNull before reading, as an unset name throws rather than returning
        ''' Nothing.
        ''' </summary>
        Public Property DBOption() As String
            Get
                Try
                    Return CType(Me(Me.tableDBOptions.DBOptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBOption because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDBOptions.DBOptionColumn) = value
            End Set
        End Property

        Public Function IsDBOptionNull() As Boolean
            Return Me.IsNull(Me.tableDBOptions.DBOptionColumn)
        End Function

        Public Sub SetDBOptionNull()
            Me(Me.tableDBOptions.DBOptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same rule for the value: an unset cell throws, so check IsDBOptionValueNull first.
        ''' </summary>
        Public Property DBOptionValue() As String
            Get
                Try
                    Return CType(Me(Me.tableDBOptions.DBOptionValueColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DBOptionValue because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDBOptions.DBOptionValueColumn) = value
            End Set
        End Property

        Public Function IsDBOptionValueNull() As Boolean
            Return Me.IsNull(Me.tableDBOptions.DBOptionValueColumn)
        End Function

        Public Sub SetDBOptionValueNull()
            Me(Me.tableDBOptions.DBOptionValueColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments carrying the affected row and the action, both fixed when the typed table
    ''' raises the event.
    ''' </summary>
    Public Class DBOptionsRowChangeEvent
        Inherits EventArgs
        Private eventRow As DBOptionsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As DBOptionsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DBOptionsRow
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
