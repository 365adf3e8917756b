' Holds occupation entries in memory as a typed ADO.NET DataSet with a single table of a Guid key
' and a text name. The DataSet creates the table in InitClass and keeps it in a field; the table
' caches its two columns and makes the Guid its primary key. OccupationsRow reads and writes
' through those cached columns and gives each row it builds a new Guid, so callers need not supply
' a key. InitVars must run after Clone or a table removal so the cached table and column fields
' match the current schema, and each row event is raised again as a typed event.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Occupations table, filled and saved by the OccupationsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class OccupationsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Returned by Occupations; set in InitClass, re-read by InitVars, and Nothing once the table
    ''' has been removed.
    ''' </summary>
    Private tableOccupations As OccupationsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Occupations() As OccupationsDataTable
        Get
            Return Me.tableOccupations
        End Get
    End Property

    ''' <summary>
    ''' The handlers are attached only after the table exists, between BeginInit and EndInit.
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
        Dim cln As OccupationsDataSet = CType(MyBase.Clone, OccupationsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by the name "Occupations" and, when it is present, rebinds its column
    ''' fields as well.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableOccupations = CType(Me.Tables("Occupations"), OccupationsDataTable)
        If (Not (Me.tableOccupations) Is Nothing) Then
            Me.tableOccupations.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to removals of tables or relations; additions leave the cached field as it is.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The DataSet name and namespace set here are used when the DataSet is written to or read from
    ''' XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "OccupationsDataSet"
        Me.Namespace = "http://www.tempuri.org/Occupations"
        Me.tableOccupations = New OccupationsDataTable()
        Me.Tables.Add(Me.tableOccupations)
    End Sub

    Public Delegate Sub OccupationsRowChangeEventHandler(ByVal sender As Object, ByVal e As OccupationsRowChangeEvent)

    ''' <summary>
    ''' Typed table keyed by OccupationGUID; the two column fields spare OccupationsRow any lookup
    ''' by name.
    ''' </summary>
    <Serializable()> Public Class OccupationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnOccupationGUID As DataColumn
        Private columnOccupation As DataColumn

        Public Event OccupationsRowChanged As OccupationsRowChangeEventHandler
        Public Event OccupationsRowChanging As OccupationsRowChangeEventHandler
        Public Event OccupationsRowDeleted As OccupationsRowChangeEventHandler
        Public Event OccupationsRowDeleting As OccupationsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Occupations"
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
        ''' Throws IndexOutOfRangeException for an index outside 0 to Count - 1.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As OccupationsRow
            Get
                Return CType(Me.Rows(index), OccupationsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' CreateInstance makes the base Clone return an OccupationsDataTable; InitVars then binds
        ''' the fields to the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As OccupationsDataTable = CType(MyBase.Clone, OccupationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New OccupationsDataTable()
        End Function

        Public ReadOnly Property OccupationGUIDColumn() As DataColumn
            Get
                Return Me.columnOccupationGUID
            End Get
        End Property

        Public ReadOnly Property OccupationColumn() As DataColumn
            Get
                Return Me.columnOccupation
            End Get
        End Property

        ''' <summary>
        ''' A row whose Guid matches one already in the table breaks the primary key and throws
        ''' ConstraintException.
        ''' </summary>
        Public Overloads Sub AddOccupationsRow(ByVal row As OccupationsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewOccupationsRow() As OccupationsRow
            Return CType(Me.NewRow(), OccupationsRow)
        End Function

        Public Sub RemoveOccupationsRow(ByVal row As OccupationsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches through the primary key; returns Nothing when no row carries the given Guid.
        ''' </summary>
        Public Function FindByOccupationGUID(ByVal occupationGUID As System.Guid) As OccupationsRow
            Return CType(Me.Rows.Find(New Object() {occupationGUID}), OccupationsRow)
        End Function

        ''' <summary>
        ''' Every row, whether new or loaded, is built here, so each one passes through the
        ''' OccupationsRow constructor and receives a generated Guid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New OccupationsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(OccupationsRow)
        End Function

        ''' <summary>
        ''' Rebinds both column fields by name; a column missing under these names leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnOccupationGUID = MyBase.Columns("OccupationGUID")
            Me.columnOccupation = MyBase.Columns("Occupation")
        End Sub

        ''' <summary>
        ''' Guid.Empty is the column default, while the OccupationsRow constructor assigns a new
        ''' Guid to each row it builds. Occupation has no caption set, so its caption is the column
        ''' name, and a value longer than 50 characters throws ArgumentException on assignment.
        ''' </summary>
        Private Sub InitClass()
            Me.columnOccupationGUID = New DataColumn("OccupationGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnOccupationGUID.AllowDBNull = False
            Me.columnOccupationGUID.Unique = True
            Me.columnOccupationGUID.DefaultValue = System.Guid.Empty
            Me.columnOccupationGUID.Caption = "Occupation GUID"
            Me.Columns.Add(Me.columnOccupationGUID)
            Me.columnOccupation = New DataColumn("Occupation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnOccupation.MaxLength = 50
            Me.Columns.Add(Me.columnOccupation)
            Me.PrimaryKey = New DataColumn() {Me.columnOccupationGUID}
        End Sub

        ''' <summary>
        ''' The base call comes first, so plain RowChanged handlers run before
        ''' OccupationsRowChanged; the other overrides keep that order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent OccupationsRowChanged(Me, New OccupationsRowChangeEvent(CType(e.Row, OccupationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent OccupationsRowChanging(Me, New OccupationsRowChangeEvent(CType(e.Row, OccupationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent OccupationsRowDeleted(Me, New OccupationsRowChangeEvent(CType(e.Row, OccupationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent OccupationsRowDeleting(Me, New OccupationsRowChangeEvent(CType(e.Row, OccupationsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row over the Occupations table whose accessors go through the table's cached columns.
    ''' </summary>
    Public Class OccupationsRow
        Inherits DataRow
        Private tableOccupations As OccupationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableOccupations = CType(Me.Table, OccupationsDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.OccupationGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' No DBNull wrapper here: the column is declared non-null and each row gets a Guid at
        ''' construction.
        ''' </summary>
        Public Property OccupationGUID() As System.Guid
            Get
                Return CType(Me(Me.tableOccupations.OccupationGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableOccupations.OccupationGUIDColumn) = value
            End Set
        End Property

        Public Function IsOccupationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableOccupations.OccupationGUIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value makes the cast fail, and the InvalidCastException is rethrown as
        ''' StrongTypingException, so callers test IsOccupationNull first.
        ''' </summary>
        Public Property Occupation() As String
            Get
                Try
                    Return CType(Me(Me.tableOccupations.OccupationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Occupation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOccupations.OccupationColumn) = value
            End Set
        End Property

        Public Function IsOccupationNull() As Boolean
            Return Me.IsNull(Me.tableOccupations.OccupationColumn)
        End Function

        ''' <summary>
        ''' After this call, reading Occupation throws StrongTypingException until a string is
        ''' assigned again.
        ''' </summary>
        Public Sub SetOccupationNull()
            Me(Me.tableOccupations.OccupationColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data that carries the affected row and the DataRowAction taken from the DataTable
    ''' event.
    ''' </summary>
    Public Class OccupationsRowChangeEvent
        Inherits EventArgs
        Private eventRow As OccupationsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As OccupationsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OccupationsRow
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
