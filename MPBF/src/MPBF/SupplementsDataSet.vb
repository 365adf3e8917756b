' Holds supplement records in memory as a strongly typed DataSet with one Supplements table, keyed
' by a GUID and carrying a description of at most 100 characters. SupplementsDataSet creates the
' table and rebinds its cached field through InitVars whenever it is cloned or a table or relation
' is removed. The table caches both DataColumn objects for SupplementsRow to use, creates every
' row as a SupplementsRow, and mirrors each standard row event as a typed event with the row and
' its DataRowAction. A new row receives a fresh GUID as it is built, so callers never have to
' supply a key.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Supplements table, filled and saved by the SupplementsDataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class SupplementsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table returned by the Supplements property; it becomes Nothing when a removal makes
    ''' InitVars find no table under that name.
    ''' </summary>
    Private tableSupplements As SupplementsDataTable

    ''' <summary>
    ''' Makes the designer persist the table's contents rather than attempt to assign the read-only
    ''' property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Supplements() As SupplementsDataTable
        Get
            Return Me.tableSupplements
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit wrap the schema setup as a single initialization.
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

    ''' <summary>
    ''' The base Clone copies the schema only, so the clone starts with an empty Supplements table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As SupplementsDataSet = CType(MyBase.Clone, SupplementsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name so the field follows the instance currently in Tables; a missing
    ''' table leaves the field Nothing without raising an error.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableSupplements = CType(Me.Tables("Supplements"), SupplementsDataTable)
        If (Not (Me.tableSupplements) Is Nothing) Then
            Me.tableSupplements.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to Remove, so a table added later under the same name is not picked up until the
    ''' next removal or clone.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs before the CollectionChanged handlers are attached, so adding the table here does not
    ''' call SchemaChanged.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "SupplementsDataSet"
        Me.Namespace = "http://www.tempuri.org/Supplements"
        Me.tableSupplements = New SupplementsDataTable()
        Me.Tables.Add(Me.tableSupplements)
    End Sub

    ''' <summary>
    ''' Signature used by the four typed row events.
    ''' </summary>
    Public Delegate Sub SupplementsRowChangeEventHandler(ByVal sender As Object, ByVal e As SupplementsRowChangeEvent)

    ''' <summary>
    ''' Typed table whose indexer, enumerator and FindBySupplementGUID return SupplementsRow.
    ''' </summary>
    <Serializable()> Public Class SupplementsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Kept so the row properties reach their columns without a lookup by name; InitVars
        ''' refills them after a clone.
        ''' </summary>
        Private columnSupplementGUID As DataColumn
        Private columnSupplementDescription As DataColumn

        ''' <summary>
        ''' Each typed event fires after the corresponding base DataTable event.
        ''' </summary>
        Public Event SupplementsRowChanged As SupplementsRowChangeEventHandler
        Public Event SupplementsRowChanging As SupplementsRowChangeEventHandler
        Public Event SupplementsRowDeleted As SupplementsRowChangeEventHandler
        Public Event SupplementsRowDeleting As SupplementsRowChangeEventHandler

        ''' <summary>
        ''' The name is set first, so the table is already named while InitClass adds its columns.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Supplements"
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
        ''' Throws when the index is outside 0 to Count - 1.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As SupplementsRow
            Get
                Return CType(Me.Rows(index), SupplementsRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Rows enumerator, so For Each can declare a SupplementsRow variable.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars moves the cached column fields to the clone's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As SupplementsDataTable = CType(MyBase.Clone, SupplementsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base Clone creates the copy through this, so the copy is a SupplementsDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SupplementsDataTable()
        End Function

        Public ReadOnly Property SupplementGUIDColumn() As DataColumn
            Get
                Return Me.columnSupplementGUID
            End Get
        End Property

        Public ReadOnly Property SupplementDescriptionColumn() As DataColumn
            Get
                Return Me.columnSupplementDescription
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add refuses a row that already belongs to a table; use a row from
        ''' NewSupplementsRow.
        ''' </summary>
        Public Overloads Sub AddSupplementsRow(ByVal row As SupplementsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row that already has its own GUID; it joins the table only through
        ''' AddSupplementsRow.
        ''' </summary>
        Public Function NewSupplementsRow() As SupplementsRow
            Return CType(Me.NewRow(), SupplementsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove discards the row instead of marking it Deleted, so no pending delete is left
        ''' for an update.
        ''' </summary>
        Public Sub RemoveSupplementsRow(ByVal row As SupplementsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key set in InitClass and returns Nothing when no row has that GUID.
        ''' </summary>
        Public Function FindBySupplementGUID(ByVal supplementGUID As System.Guid) As SupplementsRow
            Return CType(Me.Rows.Find(New Object() {supplementGUID}), SupplementsRow)
        End Function

        ''' <summary>
        ''' Every row the table creates comes from here, so all its rows are SupplementsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SupplementsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SupplementsRow)
        End Function

        ''' <summary>
        ''' Must use the same names as InitClass, or the cached fields become Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnSupplementGUID = MyBase.Columns("SupplementGUID")
            Me.columnSupplementDescription = MyBase.Columns("SupplementDescription")
        End Sub

        ''' <summary>
        ''' SupplementGUID is Unique and the primary key, so adding a second row with an existing
        ''' GUID throws a ConstraintException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnSupplementGUID = New DataColumn("SupplementGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnSupplementGUID.AllowDBNull = False
            Me.columnSupplementGUID.Unique = True
            ' The SupplementsRow constructor replaces this default, so a new row does not keep
            ' Guid.Empty.
            Me.columnSupplementGUID.DefaultValue = System.Guid.Empty
            Me.columnSupplementGUID.Caption = "Supplement GUID"
            Me.Columns.Add(Me.columnSupplementGUID)
            Me.columnSupplementDescription = New DataColumn("SupplementDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSupplementDescription.Caption = "Supplement Description"
            ' A description longer than 100 characters is rejected when it is assigned.
            Me.columnSupplementDescription.MaxLength = 100
            Me.Columns.Add(Me.columnSupplementDescription)
            Me.PrimaryKey = New DataColumn() {Me.columnSupplementGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so standard subscribers see the change before typed ones.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SupplementsRowChanged(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is applied, so an exception thrown by a handler stops the edit.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SupplementsRowChanging(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SupplementsRowDeleted(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SupplementsRowDeleting(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row backed by the column objects cached on its table.
    ''' </summary>
    Public Class SupplementsRow
        Inherits DataRow
        ''' <summary>
        ''' Cast once in the constructor and reused by every property.
        ''' </summary>
        Private tableSupplements As SupplementsDataTable

        ''' <summary>
        ''' Friend because only the table's NewRowFromBuilder builds rows.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableSupplements = CType(Me.Table, SupplementsDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.SupplementGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' No DBNull guard is needed, because the column disallows nulls.
        ''' </summary>
        Public Property SupplementGUID() As System.Guid
            Get
                Return CType(Me(Me.tableSupplements.SupplementGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableSupplements.SupplementGUIDColumn) = value
            End Set
        End Property

        Public Function IsSupplementGUIDNull() As Boolean
            Return Me.IsNull(Me.tableSupplements.SupplementGUIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value surfaces as a StrongTypingException wrapping the cast error, so call
        ''' IsSupplementDescriptionNull first.
        ''' </summary>
        Public Property SupplementDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSupplements.SupplementDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SupplementDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSupplements.SupplementDescriptionColumn) = value
            End Set
        End Property

        Public Function IsSupplementDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSupplements.SupplementDescriptionColumn)
        End Function

        ''' <summary>
        ''' DBNull is allowed here because the column keeps the default AllowDBNull of True.
        ''' </summary>
        Public Sub SetSupplementDescriptionNull()
            Me(Me.tableSupplements.SupplementDescriptionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Immutable pair of the row and its DataRowAction passed to the typed events.
    ''' </summary>
    Public Class SupplementsRowChangeEvent
        Inherits EventArgs
        Private eventRow As SupplementsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As SupplementsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SupplementsRow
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
