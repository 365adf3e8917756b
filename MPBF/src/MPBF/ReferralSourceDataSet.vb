' Defines a strongly typed DataSet holding one table of referral sources, each row keyed by a Guid
' and carrying a nullable name of at most 50 characters. The DataSet constructor builds the table,
' and the table builds its two columns and its primary key. Rows come from the table's
' NewRowFromBuilder override, so each is the typed row class and gets a fresh Guid. Typed row
' properties read and write through column fields cached on the table, so InitVars must re-bind
' those caches whenever the schema is copied or a table is removed. The table re-raises the
' standard row events as typed events carrying the typed row.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the ReferralSource table, filled and saved by the ReferralSourceDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class ReferralSourceDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table in Tables. The ReferralSource property returns it without
    ''' a lookup, so InitVars must keep it pointing at the instance actually held in the collection.
    ''' </summary>
    Private tableReferralSource As ReferralSourceDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ReferralSource() As ReferralSourceDataTable
        Get
            Return Me.tableReferralSource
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
        Dim cln As ReferralSourceDataSet = CType(MyBase.Clone, ReferralSourceDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The table is found by name. If it is absent, the field becomes Nothing and the check skips
    ''' column re-binding. If a table of another class has that name, the CType throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableReferralSource = CType(Me.Tables("ReferralSource"), ReferralSourceDataTable)
        If (Not (Me.tableReferralSource) Is Nothing) Then
            Me.tableReferralSource.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals refresh the cache. Once the ReferralSource table is removed, InitVars finds
    ''' nothing and the ReferralSource property returns Nothing. Adding a table does not re-bind the
    ''' field.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' These names set the root element and the XML namespace written by WriteXml or GetXml, so
    ''' changing them changes the XML this DataSet produces.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ReferralSourceDataSet"
        Me.Namespace = "http://www.tempuri.org/ReferralSource"
        Me.tableReferralSource = New ReferralSourceDataTable()
        Me.Tables.Add(Me.tableReferralSource)
    End Sub

    Public Delegate Sub ReferralSourceRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferralSourceRowChangeEvent)

    <Serializable()> Public Class ReferralSourceDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnReferralSourceGUID As DataColumn
        Private columnReferralSource As DataColumn

        Public Event ReferralSourceRowChanged As ReferralSourceRowChangeEventHandler
        Public Event ReferralSourceRowChanging As ReferralSourceRowChangeEventHandler
        Public Event ReferralSourceRowDeleted As ReferralSourceRowChangeEventHandler
        Public Event ReferralSourceRowDeleting As ReferralSourceRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ReferralSource"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts rows in every state, including rows marked Deleted that stay until AcceptChanges.
        ''' Reading such a row's values through the typed properties throws
        ''' DeletedRowInaccessibleException.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralSourceRow
            Get
                Return CType(Me.Rows(index), ReferralSourceRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ReferralSourceDataTable = CType(MyBase.Clone, ReferralSourceDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Base Clone and Copy create their target through this override, so the copy is a
        ''' ReferralSourceDataTable and the cast in Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ReferralSourceDataTable()
        End Function

        Public ReadOnly Property ReferralSourceGUIDColumn() As DataColumn
            Get
                Return Me.columnReferralSourceGUID
            End Get
        End Property

        Public ReadOnly Property ReferralSourceColumn() As DataColumn
            Get
                Return Me.columnReferralSource
            End Get
        End Property

        Public Overloads Sub AddReferralSourceRow(ByVal row As ReferralSourceRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewReferralSourceRow() As ReferralSourceRow
            Return CType(Me.NewRow(), ReferralSourceRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so no Deleted row is
        ''' left for an adapter update to delete from the database. The row's Delete method, by
        ''' contrast, marks it Deleted.
        ''' </summary>
        Public Sub RemoveReferralSourceRow(ByVal row As ReferralSourceRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key index set in InitClass. An unknown Guid returns Nothing, which
        ''' CType passes through.
        ''' </summary>
        Public Function FindByReferralSourceGUID(ByVal referralSourceGUID As System.Guid) As ReferralSourceRow
            Return CType(Me.Rows.Find(New Object() {referralSourceGUID}), ReferralSourceRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferralSourceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferralSourceRow)
        End Function

        Friend Sub InitVars()
            Me.columnReferralSourceGUID = MyBase.Columns("ReferralSourceGUID")
            Me.columnReferralSource = MyBase.Columns("ReferralSource")
        End Sub

        ''' <summary>
        ''' The Guid column is Unique, is the primary key and rejects DBNull, so adding a second row
        ''' with an existing Guid throws ConstraintException. The name column stays nullable and
        ''' caps length at 50: assigning a 51-character name throws ArgumentException.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferralSourceGUID = New DataColumn("ReferralSourceGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralSourceGUID.AllowDBNull = False
            Me.columnReferralSourceGUID.Unique = True
            Me.columnReferralSourceGUID.DefaultValue = System.Guid.Empty
            Me.columnReferralSourceGUID.Caption = "Referral Source GUID"
            Me.Columns.Add(Me.columnReferralSourceGUID)
            Me.columnReferralSource = New DataColumn("ReferralSource", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralSource.Caption = "Referral Source"
            Me.columnReferralSource.MaxLength = 50
            Me.Columns.Add(Me.columnReferralSource)
            Me.PrimaryKey = New DataColumn() {Me.columnReferralSourceGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so plain RowChanged subscribers see a change before the
        ''' typed event fires. The CType holds because NewRowFromBuilder creates every row in this
        ''' table.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReferralSourceRowChanged(Me, New ReferralSourceRowChangeEvent(CType(e.Row, ReferralSourceRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferralSourceRowChanging(Me, New ReferralSourceRowChangeEvent(CType(e.Row, ReferralSourceRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferralSourceRowDeleted(Me, New ReferralSourceRowChangeEvent(CType(e.Row, ReferralSourceRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferralSourceRowDeleting(Me, New ReferralSourceRowChangeEvent(CType(e.Row, ReferralSourceRow), e.Action))
        End Sub
    End Class

    Public Class ReferralSourceRow
        Inherits DataRow
        Private tableReferralSource As ReferralSourceDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Must precede the key assignment below, because that setter reaches the column
            ' through this field. In the other order the setter would throw
            ' NullReferenceException.
            Me.tableReferralSource = CType(Me.Table, ReferralSourceDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.ReferralSourceGUID = System.Guid.NewGuid()
        End Sub

        Public Property ReferralSourceGUID() As System.Guid
            Get
                ' No DBNull handling is needed here, because the key column rejects DBNull and the
                ' constructor gives each new row a Guid.
                Return CType(Me(Me.tableReferralSource.ReferralSourceGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferralSource.ReferralSourceGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferralSourceGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferralSource.ReferralSourceGUIDColumn)
        End Function

        Public Property ReferralSource() As String
            Get
                Try
                    ' Casting DBNull to String throws InvalidCastException, which is rethrown as
                    ' StrongTypingException with the original as InnerException. Callers test
                    ' IsReferralSourceNull first to avoid it.
                    Return CType(Me(Me.tableReferralSource.ReferralSourceColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralSource because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferralSource.ReferralSourceColumn) = value
            End Set
        End Property

        Public Function IsReferralSourceNull() As Boolean
            Return Me.IsNull(Me.tableReferralSource.ReferralSourceColumn)
        End Function

        ''' <summary>
        ''' Allowed because the name column keeps the default AllowDBNull = True, unlike the key.
        ''' </summary>
        Public Sub SetReferralSourceNull()
            Me(Me.tableReferralSource.ReferralSourceColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data built by the four On... overrides: the affected row and the DataRowAction from
    ''' the base event, such as Add or Delete.
    ''' </summary>
    Public Class ReferralSourceRowChangeEvent
        Inherits EventArgs
        Private eventRow As ReferralSourceRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ReferralSourceRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ReferralSourceRow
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
