' Defines a strongly typed in-memory table of health fund names. Each row is keyed by its own GUID
' and has an optional name of at most 50 characters. The outer set creates the one table in its
' constructor and caches it, the table caches its two column objects, and each row caches its
' table, so the typed properties reach the columns directly. InitClass fills these caches at
' construction, and the InitVars methods refill them by name after cloning or after a table is
' removed. Base row events are raised again as typed events that carry the typed row and its
' action.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the HealthFund table, filled and saved by the HealthFundDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class HealthFundDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached handle to the single table. InitVars reads it again by name, and it becomes Nothing
    ''' when that table is absent.
    ''' </summary>
    Private tableHealthFund As HealthFundDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property HealthFund() As HealthFundDataTable
        Get
            Return Me.tableHealthFund
        End Get
    End Property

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
        Dim cln As HealthFundDataSet = CType(MyBase.Clone, HealthFundDataSet)
        ' Without this call, the clone's HealthFund property would not refer to the clone's own
        ' table.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. When the table is found, it rebinds its own column fields. When
    ''' it is missing, the field stays Nothing and the nested step is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableHealthFund = CType(Me.Tables("HealthFund"), HealthFundDataTable)
        If (Not (Me.tableHealthFund) Is Nothing) Then
            Me.tableHealthFund.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals cause a rebind. A table added later under this name is not picked up until
    ''' InitVars runs.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "HealthFundDataSet"
        Me.Namespace = "http://www.tempuri.org/HealthFund"
        Me.tableHealthFund = New HealthFundDataTable()
        Me.Tables.Add(Me.tableHealthFund)
    End Sub

    Public Delegate Sub HealthFundRowChangeEventHandler(ByVal sender As Object, ByVal e As HealthFundRowChangeEvent)

    <Serializable()> Public Class HealthFundDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column handles used by the row properties. They must be refreshed through InitVars
        ''' whenever the column objects are replaced.
        ''' </summary>
        Private columnHealthFundGUID As DataColumn
        Private columnHealthFund As DataColumn

        Public Event HealthFundRowChanged As HealthFundRowChangeEventHandler
        Public Event HealthFundRowChanging As HealthFundRowChangeEventHandler
        Public Event HealthFundRowDeleted As HealthFundRowChangeEventHandler
        Public Event HealthFundRowDeleting As HealthFundRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "HealthFund"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The count includes rows marked deleted but not yet accepted, because those rows remain
        ''' in Rows.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As HealthFundRow
            Get
                Return CType(Me.Rows(index), HealthFundRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets a For Each loop run over the table. Rows come back as Object and need a cast to
        ''' HealthFundRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As HealthFundDataTable = CType(MyBase.Clone, HealthFundDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning the typed class makes the base Clone produce a HealthFundDataTable, which
        ''' InitVars then rebinds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New HealthFundDataTable()
        End Function

        Public ReadOnly Property HealthFundGUIDColumn() As DataColumn
            Get
                Return Me.columnHealthFundGUID
            End Get
        End Property

        Public ReadOnly Property HealthFundColumn() As DataColumn
            Get
                Return Me.columnHealthFund
            End Get
        End Property

        ''' <summary>
        ''' Adding enforces the primary key. A duplicate GUID raises a ConstraintException, and a
        ''' row owned by another table raises an ArgumentException.
        ''' </summary>
        Public Overloads Sub AddHealthFundRow(ByVal row As HealthFundRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is detached and already has a fresh GUID. It joins the table only through
        ''' AddHealthFundRow.
        ''' </summary>
        Public Function NewHealthFundRow() As HealthFundRow
            Return CType(Me.NewRow(), HealthFundRow)
        End Function

        ''' <summary>
        ''' Drops the row outright rather than marking it deleted, so no delete reaches the database
        ''' on an adapter update. Use Delete on the row for that.
        ''' </summary>
        Public Sub RemoveHealthFundRow(ByVal row As HealthFundRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary-key index. Returns Nothing when no row has that GUID.
        ''' </summary>
        Public Function FindByHealthFundGUID(ByVal healthFundGUID As System.Guid) As HealthFundRow
            Return CType(Me.Rows.Find(New Object() {healthFundGUID}), HealthFundRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New HealthFundRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(HealthFundRow)
        End Function

        Friend Sub InitVars()
            Me.columnHealthFundGUID = MyBase.Columns("HealthFundGUID")
            ' The column and the table are both named HealthFund. This lookup searches the table's
            ' Columns, which is separate from the set's Tables lookup.
            Me.columnHealthFund = MyBase.Columns("HealthFund")
        End Sub

        Private Sub InitClass()
            Me.columnHealthFundGUID = New DataColumn("HealthFundGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnHealthFundGUID.AllowDBNull = False
            Me.columnHealthFundGUID.Unique = True
            Me.columnHealthFundGUID.DefaultValue = System.Guid.Empty
            Me.columnHealthFundGUID.Caption = "Health Fund GUID"
            Me.Columns.Add(Me.columnHealthFundGUID)
            Me.columnHealthFund = New DataColumn("HealthFund", GetType(System.String), Nothing, MappingType.Element)
            Me.columnHealthFund.Caption = "Health Fund"
            ' Assigning a string longer than 50 characters through HealthFund makes the column
            ' throw an ArgumentException; the value is not cut short.
            Me.columnHealthFund.MaxLength = 50
            Me.Columns.Add(Me.columnHealthFund)
            Me.PrimaryKey = New DataColumn() {Me.columnHealthFundGUID}
        End Sub

        ''' <summary>
        ''' Base subscribers are notified first, then the typed event fires with the same row and
        ''' action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent HealthFundRowChanged(Me, New HealthFundRowChangeEvent(CType(e.Row, HealthFundRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent HealthFundRowChanging(Me, New HealthFundRowChangeEvent(CType(e.Row, HealthFundRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent HealthFundRowDeleted(Me, New HealthFundRowChangeEvent(CType(e.Row, HealthFundRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent HealthFundRowDeleting(Me, New HealthFundRowChangeEvent(CType(e.Row, HealthFundRow), e.Action))
        End Sub
    End Class

    Public Class HealthFundRow
        Inherits DataRow
        Private tableHealthFund As HealthFundDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached once for the accessors, which depend on its column fields
            ' being set.
            Me.tableHealthFund = CType(Me.Table, HealthFundDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.HealthFundGUID = System.Guid.NewGuid()
        End Sub

        Public Property HealthFundGUID() As System.Guid
            Get
                ' The key column does not allow nulls, so no DBNull guard is needed here.
                Return CType(Me(Me.tableHealthFund.HealthFundGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableHealthFund.HealthFundGUIDColumn) = value
            End Set
        End Property

        Public Function IsHealthFundGUIDNull() As Boolean
            Return Me.IsNull(Me.tableHealthFund.HealthFundGUIDColumn)
        End Function

        Public Property HealthFund() As String
            Get
                Try
                    ' A DBNull name fails the String conversion with InvalidCastException, which
                    ' is rethrown as a StrongTypingException. Check IsHealthFundNull before
                    ' reading.
                    Return CType(Me(Me.tableHealthFund.HealthFundColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HealthFund because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHealthFund.HealthFundColumn) = value
            End Set
        End Property

        Public Function IsHealthFundNull() As Boolean
            Return Me.IsNull(Me.tableHealthFund.HealthFundColumn)
        End Function

        Public Sub SetHealthFundNull()
            ' Writes DBNull, the typed way to clear the fund name.
            Me(Me.tableHealthFund.HealthFundColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the affected row and the DataRowAction from the base event. Both are fixed when the
    ''' object is built.
    ''' </summary>
    Public Class HealthFundRowChangeEvent
        Inherits EventArgs
        Private eventRow As HealthFundRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As HealthFundRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As HealthFundRow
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
