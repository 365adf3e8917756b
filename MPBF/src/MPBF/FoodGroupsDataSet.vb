' Defines a typed ADO.NET DataSet holding a single FoodGroups table of two string columns keyed by
' FoodGroupID, together with its typed row and event-args classes. The public constructor builds
' the schema through InitClass. The serialization constructor either rebinds to tables the base
' already restored, or rebuilds the schema and then reads the serialized data into it. The table
' and column fields are cached references and must be re-fetched by name through InitVars after a
' clone or a table removal. Row events from the base DataTable are re-raised as typed events that
' carry a FoodGroupsRow.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class FoodGroupsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the single table; it stays correct only while InitVars keeps it in step
    ''' with Tables("FoodGroups").
    ''' </summary>
    Private tableFoodGroups As FoodGroupsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FoodGroups() As FoodGroupsDataTable
        Get
            Return Me.tableFoodGroups
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build, so the table is added as one
        ' initialization step.
        Me.BeginInit()
        Me.InitClass()
        ' Later removals from Tables or Relations go through SchemaChanged to rebind the cached
        ' fields; the Add inside InitClass ran before this line, so it does not reach the handler.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False leaves schema construction to this class, so the two branches below decide
        ' how the tables come back.
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' In the binary format the base has already restored the tables, and each table's own
            ' serialization constructor has already bound its column fields, so only the DataSet
            ' field is rebound here (initTable False).
            Me.InitVars(False)
        Else
            ' In the non-binary path the schema is built in code first, so GetSerializationData
            ' has typed columns to load the data into.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Base DataSet hook for rebuilding the typed schema; it runs the same steps as the public
    ''' constructor but adds no event handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies only the schema into a new instance, so InitVars(True) points both the
    ''' table field and its column fields at the copy rather than leaving them unset.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As FoodGroupsDataSet = CType(MyBase.Clone, FoodGroupsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps the designer serializer from persisting the Tables collection; the
    ''' table is reached through the FoodGroups property, which is marked Content.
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
    ''' Tables("FoodGroups") returns Nothing if the table has been removed, so the field becomes
    ''' Nothing and the column rebinding is skipped.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableFoodGroups = CType(MyBase.Tables("FoodGroups"), FoodGroupsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableFoodGroups) Is Nothing) Then
            Me.tableFoodGroups.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: an added table or relation leaves the cached references valid, but
        ' a removed FoodGroups table must clear the field.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName and Namespace name the root element and XML namespace used when the set is
        ' written as XML.
        Me.DataSetName = "FoodGroupsDataSet"
        Me.Namespace = "http://www.tempuri.org/FoodGroups"
        Me.tableFoodGroups = New FoodGroupsDataTable()
        MyBase.Tables.Add(Me.tableFoodGroups)
    End Sub
    Public Delegate Sub FoodGroupsRowChangeEventHandler(ByVal sender As Object, ByVal e As FoodGroupsRowChangeEvent)

    ''' <summary>
    ''' Typed table that exposes its rows as FoodGroupsRow and its columns through named properties.
    ''' </summary>
    <Serializable()> Public Class FoodGroupsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' These column fields mirror entries in Columns and are refreshed by InitVars after a
        ''' clone or deserialization.
        ''' </summary>
        Private columnFoodGroupID As DataColumn
        Private columnFoodGroup As DataColumn

        Public Event FoodGroupsRowChanged As FoodGroupsRowChangeEventHandler
        Public Event FoodGroupsRowChanging As FoodGroupsRowChangeEventHandler
        Public Event FoodGroupsRowDeleted As FoodGroupsRowChangeEventHandler
        Public Event FoodGroupsRowDeleting As FoodGroupsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "FoodGroups"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base restores the columns from the stream, and InitVars then binds the fields to
        ''' them by name.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As FoodGroupsRow
            Get
                ' The cast holds because NewRowFromBuilder creates every row as a FoodGroupsRow;
                ' an index outside 0 to Count-1 throws from the Rows collection.
                Return CType(Me.Rows(index), FoodGroupsRow)
            End Get
        End Property

        Public ReadOnly Property FoodGroupIDColumn() As DataColumn
            Get
                Return Me.columnFoodGroupID
            End Get
        End Property

        Public ReadOnly Property FoodGroupColumn() As DataColumn
            Get
                Return Me.columnFoodGroup
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields the rows typed as Object, so callers cast each one to
            ' FoodGroupsRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As FoodGroupsDataTable = CType(MyBase.Clone, FoodGroupsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddFoodGroupsRow(ByVal row As FoodGroupsRow)
            ' Adding enforces the constraints: a null FoodGroupID or one that duplicates an
            ' existing key raises an exception, and the row is not added.
            Me.Rows.Add(row)
        End Sub

        Public Function FindByFoodGroupID(ByVal foodGroupID As String) As FoodGroupsRow
            ' The lookup uses the primary key and returns Nothing when no row matches; for
            ' example, FindByFoodGroupID("01") returns the row whose ID is "01", if there is one.
            Return CType(Me.Rows.Find(New Object() {foodGroupID}), FoodGroupsRow)
        End Function

        Public Function NewFoodGroupsRow() As FoodGroupsRow
            ' The new row is detached and its FoodGroupID is DBNull until the caller sets it,
            ' before AddFoodGroupsRow.
            Return CType(Me.NewRow, FoodGroupsRow)
        End Function

        Public Sub RemoveFoodGroupsRow(ByVal row As FoodGroupsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row the table creates passes through here, which is why the casts to
            ' FoodGroupsRow elsewhere succeed.
            Return New FoodGroupsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(FoodGroupsRow)
        End Function

        Friend Sub InitVars()
            Me.columnFoodGroupID = MyBase.Columns("FoodGroupID")
            Me.columnFoodGroup = MyBase.Columns("FoodGroup")
        End Sub

        Private Sub InitClass()
            Me.columnFoodGroupID = New DataColumn("FoodGroupID", GetType(System.String), Nothing, MappingType.Element)
            ' FoodGroupID is required and limited to 2 characters, so assigning a 3-character ID
            ' raises an exception; FoodGroup may be null and is limited to 350 characters.
            Me.columnFoodGroupID.AllowDBNull = False
            Me.columnFoodGroupID.MaxLength = 2
            MyBase.Columns.Add(Me.columnFoodGroupID)
            Me.columnFoodGroup = New DataColumn("FoodGroup", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFoodGroup.MaxLength = 350
            MyBase.Columns.Add(Me.columnFoodGroup)
            ' Making FoodGroupID the primary key also makes it unique and enables Rows.Find.
            Me.PrimaryKey = New DataColumn() {Me.columnFoodGroupID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so plain DataTable RowChanged listeners see the change
            ' before the typed event fires.
            MyBase.OnRowChanged(e)
            RaiseEvent FoodGroupsRowChanged(Me, New FoodGroupsRowChangeEvent(CType(e.Row, FoodGroupsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FoodGroupsRowChanging(Me, New FoodGroupsRowChangeEvent(CType(e.Row, FoodGroupsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FoodGroupsRowDeleted(Me, New FoodGroupsRowChangeEvent(CType(e.Row, FoodGroupsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FoodGroupsRowDeleting(Me, New FoodGroupsRowChangeEvent(CType(e.Row, FoodGroupsRow), e.Action))
        End Sub
    End Class

    Public Class FoodGroupsRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cached once so each property can reach its column objects.
        ''' </summary>
        Private tableFoodGroups As FoodGroupsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableFoodGroups = CType(Me.Table, FoodGroupsDataTable)
        End Sub

        Public Property FoodGroupID() As String
            Get
                Return CType(Me(Me.tableFoodGroups.FoodGroupIDColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableFoodGroups.FoodGroupIDColumn) = value
            End Set
        End Property

        Public Function IsFoodGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableFoodGroups.FoodGroupIDColumn)
        End Function

        Public Sub SetFoodGroupIDNull()
            ' Once the row is in the table, this assignment throws, because FoodGroupID does not
            ' allow DBNull.
            Me(Me.tableFoodGroups.FoodGroupIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FoodGroup() As String
            Get
                ' A DBNull value fails the String cast, and that failure is rethrown as
                ' StrongTypingException; call IsFoodGroupNull before reading.
                Try
                    Return CType(Me(Me.tableFoodGroups.FoodGroupColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodGroup because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableFoodGroups.FoodGroupColumn) = value
            End Set
        End Property

        Public Function IsFoodGroupNull() As Boolean
            Return Me.IsNull(Me.tableFoodGroups.FoodGroupColumn)
        End Function

        Public Sub SetFoodGroupNull()
            Me(Me.tableFoodGroups.FoodGroupColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments for the typed row events, pairing the affected row with the DataRowAction
    ''' reported by the base event.
    ''' </summary>
    Public Class FoodGroupsRowChangeEvent
        Inherits EventArgs
        Private eventRow As FoodGroupsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As FoodGroupsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FoodGroupsRow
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
