' Holds postcode records in memory as a typed DataSet with one table. Each row is keyed by a GUID
' and carries a suburb, a postcode string and an integer state identifier, all three nullable. The
' DataSet constructor builds the table and the table's constructor defines the four columns and
' the key. Rows are always created by NewRowFromBuilder as PostcodeRow objects, which read and
' write through the column fields of the table cached at construction. InitVars re-reads the
' cached table and column fields by name after Clone and whenever a table or relation is removed.
' Base row events are re-raised as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Postcode table, filled and saved by the PostcodeDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class PostcodeDataSet
    Inherits DataSet
    ''' <summary>
    ''' Field behind the Postcode property. It is set when the schema is built and re-read by
    ''' InitVars, becoming Nothing if the Postcode table is removed.
    ''' </summary>
    Private tablePostcode As PostcodeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Postcode() As PostcodeDataTable
        Get
            Return Me.tablePostcode
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' Schema setup runs between BeginInit and EndInit, so the DataSet completes its
        ' initialization only once the table and handlers are in place.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The clone has the schema and no rows; InitVars then binds the field to the clone's own
    ''' Postcode table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As PostcodeDataSet = CType(MyBase.Clone, PostcodeDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Fetches the table named Postcode. If it is absent, the field is Nothing and the column
    ''' rebinding is skipped. If a table with that name has another type, the CType throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablePostcode = CType(Me.Tables("Postcode"), PostcodeDataTable)
        If (Not (Me.tablePostcode) Is Nothing) Then
            Me.tablePostcode.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both Tables and Relations. Only Remove leads to a rebind: removing the
    ''' Postcode table leaves the field and the Postcode property Nothing, while additions change
    ''' nothing here.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Gives the set its name and XML namespace for XML reading and writing, then creates and adds
    ''' the only table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "PostcodeDataSet"
        Me.Namespace = "http://www.tempuri.org/Postcode"
        Me.tablePostcode = New PostcodeDataTable()
        Me.Tables.Add(Me.tablePostcode)
    End Sub

    ''' <summary>
    ''' Delegate for the four typed Postcode row events.
    ''' </summary>
    Public Delegate Sub PostcodeRowChangeEventHandler(ByVal sender As Object, ByVal e As PostcodeRowChangeEvent)

    ''' <summary>
    ''' Table of postcode records. Its IEnumerable implementation hands out the Rows enumerator, so
    ''' For Each yields PostcodeRow objects.
    ''' </summary>
    <Serializable()> Public Class PostcodeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnPostcodeGUID As DataColumn
        Private columnSuburb As DataColumn
        Private columnPostcode As DataColumn
        Private columnStateID As DataColumn

        Public Event PostcodeRowChanged As PostcodeRowChangeEventHandler
        Public Event PostcodeRowChanging As PostcodeRowChangeEventHandler
        Public Event PostcodeRowDeleted As PostcodeRowChangeEventHandler
        Public Event PostcodeRowDeleting As PostcodeRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Postcode"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Browsable(False) keeps this out of property grids. Because it is Rows.Count, rows that
        ''' are marked Deleted but not yet accepted still count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional access; an index outside 0 to Count - 1 throws. The cast holds because every
        ''' row comes from NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PostcodeRow
            Get
                Return CType(Me.Rows(index), PostcodeRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone asks CreateInstance for an empty PostcodeDataTable and copies the columns
        ''' into it. InitVars then rebinds all four column fields to the copy, so its typed
        ''' properties do not return this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As PostcodeDataTable = CType(MyBase.Clone, PostcodeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New PostcodeDataTable()
        End Function

        Public ReadOnly Property PostcodeGUIDColumn() As DataColumn
            Get
                Return Me.columnPostcodeGUID
            End Get
        End Property

        Public ReadOnly Property SuburbColumn() As DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property

        ''' <summary>
        ''' Column named Postcode inside the table also named Postcode. The two are distinct
        ''' objects, and this one holds text, not a number.
        ''' </summary>
        Public ReadOnly Property PostcodeColumn() As DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property

        ''' <summary>
        ''' Plain Int32 column; no relation or constraint in this DataSet ties it to another table.
        ''' </summary>
        Public ReadOnly Property StateIDColumn() As DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        ''' <summary>
        ''' Adding checks ownership and the key: a row from another table is refused, and a
        ''' duplicate PostcodeGUID raises ConstraintException.
        ''' </summary>
        Public Overloads Sub AddPostcodeRow(ByVal row As PostcodeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Hands back a detached row that already has its own GUID. Suburb, Postcode and StateID
        ''' hold DBNull because they have no defaults.
        ''' </summary>
        Public Function NewPostcodeRow() As PostcodeRow
            Return CType(Me.NewRow(), PostcodeRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so an adapter update
        ''' issues no delete for it.
        ''' </summary>
        Public Sub RemovePostcodeRow(ByVal row As PostcodeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Primary-key lookup on PostcodeGUID. A GUID that is not in the table, Guid.Empty included
        ''' unless a row stores it, gives Nothing.
        ''' </summary>
        Public Function FindByPostcodeGUID(ByVal postcodeGUID As System.Guid) As PostcodeRow
            Return CType(Me.Rows.Find(New Object() {postcodeGUID}), PostcodeRow)
        End Function

        ''' <summary>
        ''' All rows, whether from NewRow, a load or a merge, are built here as PostcodeRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PostcodeRow(builder)
        End Function

        ''' <summary>
        ''' Tells the framework to build row arrays, such as Select results, with PostcodeRow as the
        ''' element type.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PostcodeRow)
        End Function

        ''' <summary>
        ''' Finds the four columns by name. A name missing from Columns leaves that field Nothing,
        ''' and the matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnStateID = MyBase.Columns("StateID")
        End Sub

        ''' <summary>
        ''' All columns are added before PrimaryKey is assigned, because key columns must already
        ''' belong to the table. The GUID is non-null and unique. Suburb takes up to 50 characters
        ''' and Postcode up to 10, so storing an 11-character postcode throws ArgumentException.
        ''' StateID accepts any Int32 or DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnPostcodeGUID = New DataColumn("PostcodeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPostcodeGUID.AllowDBNull = False
            Me.columnPostcodeGUID.Unique = True
            Me.columnPostcodeGUID.DefaultValue = System.Guid.Empty
            Me.columnPostcodeGUID.Caption = "Postcode GUID"
            Me.Columns.Add(Me.columnPostcodeGUID)
            Me.columnSuburb = New DataColumn("Suburb", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSuburb.MaxLength = 50
            Me.Columns.Add(Me.columnSuburb)
            Me.columnPostcode = New DataColumn("Postcode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPostcode.MaxLength = 10
            Me.Columns.Add(Me.columnPostcode)
            Me.columnStateID = New DataColumn("StateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnStateID.Caption = "State ID"
            Me.Columns.Add(Me.columnStateID)
            Me.PrimaryKey = New DataColumn() {Me.columnPostcodeGUID}
        End Sub

        ''' <summary>
        ''' In each of the four overrides the base handler runs first, then the typed event repeats
        ''' the row and action. Changing and Deleting precede the edit; Changed and Deleted follow
        ''' it.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PostcodeRowChanged(Me, New PostcodeRowChangeEvent(CType(e.Row, PostcodeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PostcodeRowChanging(Me, New PostcodeRowChangeEvent(CType(e.Row, PostcodeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PostcodeRowDeleted(Me, New PostcodeRowChangeEvent(CType(e.Row, PostcodeRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PostcodeRowDeleting(Me, New PostcodeRowChangeEvent(CType(e.Row, PostcodeRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Each nullable column has a getter that refuses DBNull, plus Is...Null and
    ''' Set...Null helpers.
    ''' </summary>
    Public Class PostcodeRow
        Inherits DataRow
        Private tablePostcode As PostcodeDataTable

        ''' <summary>
        ''' The table must be cached before the GUID is written, because the PostcodeGUID setter
        ''' looks its column up through tablePostcode.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablePostcode = CType(Me.Table, PostcodeDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.PostcodeGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' The column disallows DBNull, so the getter casts without the StrongTypingException
        ''' wrapper used by the other properties.
        ''' </summary>
        Public Property PostcodeGUID() As System.Guid
            Get
                Return CType(Me(Me.tablePostcode.PostcodeGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePostcode.PostcodeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPostcodeGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePostcode.PostcodeGUIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull suburb makes the cast throw InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original exception inside. The setter is bound by the
        ''' 50-character limit.
        ''' </summary>
        Public Property Suburb() As String
            Get
                Try
                    Return CType(Me(Me.tablePostcode.SuburbColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePostcode.SuburbColumn) = value
            End Set
        End Property

        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.tablePostcode.SuburbColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull. On an attached row this raises the change events and records an edit like
        ''' any other assignment.
        ''' </summary>
        Public Sub SetSuburbNull()
            Me(Me.tablePostcode.SuburbColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Handled like Suburb, but limited to 10 characters. A new row holds DBNull here, so
        ''' reading it before assignment throws StrongTypingException.
        ''' </summary>
        Public Property Postcode() As String
            Get
                Try
                    Return CType(Me(Me.tablePostcode.PostcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePostcode.PostcodeColumn) = value
            End Set
        End Property

        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.tablePostcode.PostcodeColumn)
        End Function

        Public Sub SetPostcodeNull()
            Me(Me.tablePostcode.PostcodeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading a DBNull StateID makes CType(DBNull, Integer) throw InvalidCastException, which
        ''' surfaces as StrongTypingException. Zero is a real value, so DBNull is detected only
        ''' through IsStateIDNull.
        ''' </summary>
        Public Property StateID() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePostcode.StateIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablePostcode.StateIDColumn) = value
            End Set
        End Property

        Public Function IsStateIDNull() As Boolean
            Return Me.IsNull(Me.tablePostcode.StateIDColumn)
        End Function

        ''' <summary>
        ''' Clears the state identifier to DBNull, after which IsStateIDNull returns True and the
        ''' getter throws.
        ''' </summary>
        Public Sub SetStateIDNull()
            Me(Me.tablePostcode.StateIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed Postcode events: the affected row and the DataRowAction, set once
    ''' in the constructor.
    ''' </summary>
    Public Class PostcodeRowChangeEvent
        Inherits EventArgs
        Private eventRow As PostcodeRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As PostcodeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PostcodeRow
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
