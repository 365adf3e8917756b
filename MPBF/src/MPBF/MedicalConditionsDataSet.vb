' Holds medical conditions in memory as a DataSet with one typed table, a typed row class and a
' typed event-argument class. The DataSet builds its table in InitClass and caches it in a field.
' The table caches its two columns the same way, and each row caches its owning table so its
' properties can reach those columns. Cloning the DataSet, and removing a table or relation,
' re-run InitVars so the cached fields point at the current objects. Row changes raised by the
' base DataTable are passed on as typed events carrying the row and its DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the MedicalConditions table, filled and saved by the MedicalConditionsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class MedicalConditionsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference, set by InitClass and refreshed by InitVars. It becomes Nothing once
    ''' no table named MedicalConditions remains in Tables.
    ''' </summary>
    Private tableMedicalConditions As MedicalConditionsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property MedicalConditions() As MedicalConditionsDataTable
        Get
            Return Me.tableMedicalConditions
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema setup so the DataSet treats table creation and
    ''' handler wiring as one initialization.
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
        Dim cln As MedicalConditionsDataSet = CType(MyBase.Clone, MedicalConditionsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name rather than by type. CType of a missing table gives Nothing, and
    ''' the If guards against that before the table's column fields are refreshed.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableMedicalConditions = CType(Me.Tables("MedicalConditions"), MedicalConditionsDataTable)
        If (Not (Me.tableMedicalConditions) Is Nothing) Then
            Me.tableMedicalConditions.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Handles both the Tables and the Relations collections. Only removals re-bind the cached
    ''' fields, so an added table or relation leaves them as they were.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The DataSet name and namespace set here are the ones used when the data is read or written
    ''' as XML. The one table is then created and registered.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "MedicalConditionsDataSet"
        Me.Namespace = "http://www.tempuri.org/MedicalConditions"
        Me.tableMedicalConditions = New MedicalConditionsDataTable()
        Me.Tables.Add(Me.tableMedicalConditions)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events of the table; the argument carries the typed
    ''' row and the action.
    ''' </summary>
    Public Delegate Sub MedicalConditionsRowChangeEventHandler(ByVal sender As Object, ByVal e As MedicalConditionsRowChangeEvent)

    ''' <summary>
    ''' Typed table keyed by a Guid column, with a description column capped at 200 characters. The
    ''' column fields are cached so row properties need no name lookup.
    ''' </summary>
    <Serializable()> Public Class MedicalConditionsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnMedicalConditionGUID As DataColumn
        Private columnMedicalConditionDescription As DataColumn

        Public Event MedicalConditionsRowChanged As MedicalConditionsRowChangeEventHandler
        Public Event MedicalConditionsRowChanging As MedicalConditionsRowChangeEventHandler
        Public Event MedicalConditionsRowDeleted As MedicalConditionsRowChangeEventHandler
        Public Event MedicalConditionsRowDeleting As MedicalConditionsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "MedicalConditions"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes rows by position. An index outside 0 to Count - 1 throws from the underlying
        ''' Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MedicalConditionsRow
            Get
                Return CType(Me.Rows(index), MedicalConditionsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the Rows collection directly, so rows marked Deleted but not yet accepted are
        ''' included.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into an instance made by CreateInstance, so the cast
        ''' holds. InitVars then points the column fields at the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As MedicalConditionsDataTable = CType(MyBase.Clone, MedicalConditionsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base-class operations such as Clone create this typed table rather than a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New MedicalConditionsDataTable()
        End Function

        Public ReadOnly Property MedicalConditionGUIDColumn() As DataColumn
            Get
                Return Me.columnMedicalConditionGUID
            End Get
        End Property

        Public ReadOnly Property MedicalConditionDescriptionColumn() As DataColumn
            Get
                Return Me.columnMedicalConditionDescription
            End Get
        End Property

        ''' <summary>
        ''' Appends a row made by NewMedicalConditionsRow. Because the Guid column is the primary
        ''' key, a row whose Guid is already in the table raises a ConstraintException.
        ''' </summary>
        Public Overloads Sub AddMedicalConditionsRow(ByVal row As MedicalConditionsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row that already holds a fresh Guid from the row constructor. It
        ''' joins the table only when passed to AddMedicalConditionsRow.
        ''' </summary>
        Public Function NewMedicalConditionsRow() As MedicalConditionsRow
            Return CType(Me.NewRow(), MedicalConditionsRow)
        End Function

        ''' <summary>
        ''' Takes the row out of the collection entirely instead of marking it Deleted, so no
        ''' pending delete remains for a later save.
        ''' </summary>
        Public Sub RemoveMedicalConditionsRow(ByVal row As MedicalConditionsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches the primary key index and returns Nothing when no row has that Guid.
        ''' </summary>
        Public Function FindByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As MedicalConditionsRow
            Return CType(Me.Rows.Find(New Object() {medicalConditionGUID}), MedicalConditionsRow)
        End Function

        ''' <summary>
        ''' The base table calls this whenever it builds a row, so both NewRow and loaded data
        ''' produce MedicalConditionsRow instances.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MedicalConditionsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MedicalConditionsRow)
        End Function

        ''' <summary>
        ''' Re-reads the column fields by name, for example after Clone. A column that is not
        ''' present leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMedicalConditionGUID = MyBase.Columns("MedicalConditionGUID")
            Me.columnMedicalConditionDescription = MyBase.Columns("MedicalConditionDescription")
        End Sub

        ''' <summary>
        ''' The Guid column rejects DBNull and duplicates, and the row constructor overwrites its
        ''' Guid.Empty default. A description longer than 200 characters is rejected when set.
        ''' PrimaryKey is assigned last, after both columns are in the table.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMedicalConditionGUID = New DataColumn("MedicalConditionGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnMedicalConditionGUID.AllowDBNull = False
            Me.columnMedicalConditionGUID.Unique = True
            Me.columnMedicalConditionGUID.DefaultValue = System.Guid.Empty
            Me.columnMedicalConditionGUID.Caption = "Medical Condition GUID"
            Me.Columns.Add(Me.columnMedicalConditionGUID)
            Me.columnMedicalConditionDescription = New DataColumn("MedicalConditionDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMedicalConditionDescription.Caption = "Medical Condition Description"
            Me.columnMedicalConditionDescription.MaxLength = 200
            Me.Columns.Add(Me.columnMedicalConditionDescription)
            Me.PrimaryKey = New DataColumn() {Me.columnMedicalConditionGUID}
        End Sub

        ''' <summary>
        ''' Each of these overrides lets the base class raise its untyped event first, then raises
        ''' the typed event with the row cast to MedicalConditionsRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MedicalConditionsRowChanged(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MedicalConditionsRowChanging(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MedicalConditionsRowDeleted(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MedicalConditionsRowDeleting(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view over one row. The cached table supplies the column objects each property reads
    ''' and writes.
    ''' </summary>
    Public Class MedicalConditionsRow
        Inherits DataRow
        Private tableMedicalConditions As MedicalConditionsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMedicalConditions = CType(Me.Table, MedicalConditionsDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.MedicalConditionGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' There is no DBNull handling here because the column disallows DBNull.
        ''' </summary>
        Public Property MedicalConditionGUID() As System.Guid
            Get
                Return CType(Me(Me.tableMedicalConditions.MedicalConditionGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableMedicalConditions.MedicalConditionGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Since the column has AllowDBNull set to False, this is False for any row held in the
        ''' table.
        ''' </summary>
        Public Function IsMedicalConditionGUIDNull() As Boolean
            Return Me.IsNull(Me.tableMedicalConditions.MedicalConditionGUIDColumn)
        End Function

        ''' <summary>
        ''' Reading DBNull makes the cast to String throw InvalidCastException, which is rethrown as
        ''' StrongTypingException. Call IsMedicalConditionDescriptionNull first when the value may
        ''' be missing.
        ''' </summary>
        Public Property MedicalConditionDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableMedicalConditions.MedicalConditionDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicalConditionDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMedicalConditions.MedicalConditionDescriptionColumn) = value
            End Set
        End Property

        Public Function IsMedicalConditionDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMedicalConditions.MedicalConditionDescriptionColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, which the description column accepts because its AllowDBNull was left at
        ''' the default.
        ''' </summary>
        Public Sub SetMedicalConditionDescriptionNull()
            Me(Me.tableMedicalConditions.MedicalConditionDescriptionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments pairing the changed row with the DataRowAction that the base table reported
    ''' for it.
    ''' </summary>
    Public Class MedicalConditionsRowChangeEvent
        Inherits EventArgs
        Private eventRow As MedicalConditionsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MedicalConditionsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MedicalConditionsRow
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
