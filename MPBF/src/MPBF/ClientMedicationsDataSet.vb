' Builds a typed DataSet holding one ClientMedications table, whose rows pair a ClientGUID and a
' MedicationGUID with an optional MedicationNotes string, keyed by a per-row ClientMedicationGUID.
' The set creates the table, and the table creates its four columns and its primary key. Every row
' the table builds comes from NewRowFromBuilder as a ClientMedicationsRow, whose constructor
' stamps a fresh key. The set caches its table and the table caches its columns in fields;
' InitVars re-reads these by name after cloning, deserialization or a table removal. The table
' re-raises each base row event as a typed event after the base handlers have run.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class ClientMedicationsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the set's one table, looked up by the name "ClientMedications" in
    ''' InitVars; it becomes Nothing once that table is removed from Tables.
    ''' </summary>
    Private tableClientMedications As ClientMedicationsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientMedications() As ClientMedicationsDataTable
        Get
            Return Me.tableClientMedications
        End Get
    End Property

    ''' <summary>
    ''' InitClass adds the table before the two handlers are attached, so that addition never
    ''' reaches SchemaChanged, and BeginInit/EndInit wrap the build as one initialization of the
    ''' set.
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
    ''' The False argument stops the base from constructing a schema, so this constructor picks the
    ''' path: binary data only rebinds the field, skipping the table's InitVars because the table's
    ''' deserializing constructor runs it; otherwise InitClass builds the schema before
    ''' GetSerializationData reads the content into it.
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

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone copies structure without rows and knows nothing of this private field, so
    ''' InitVars rebinds the copy's field and the copy's column fields from the copy's own
    ''' collections.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ClientMedicationsDataSet = CType(MyBase.Clone, ClientMedicationsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False from this and ShouldSerializeRelations keeps designers from writing Tables
    ''' and Relations separately; the table is reached through the ClientMedications property, which
    ''' is marked Content.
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

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The by-name lookup gives Nothing when no table has that name, which leaves the field
        ' Nothing and skips the table step; a same-named table of another type makes the CType
        ' throw InvalidCastException.
        Me.tableClientMedications = CType(MyBase.Tables("ClientMedications"), ClientMedicationsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableClientMedications) Is Nothing) Then
            Me.tableClientMedications.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals rebind. For example, after Tables.Remove("ClientMedications") the lookup finds
    ''' nothing, so the ClientMedications property returns Nothing; additions leave the field
    ''' unchanged.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName is the root element name when the set is written as XML; the Namespace set
        ' next is that output's XML namespace.
        Me.DataSetName = "ClientMedicationsDataSet"
        Me.Namespace = "http://www.tempuri.org/ClientMedications"
        Me.tableClientMedications = New ClientMedicationsDataTable()
        MyBase.Tables.Add(Me.tableClientMedications)
    End Sub
    Public Delegate Sub ClientMedicationsRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientMedicationsRowChangeEvent)

    <Serializable()> Public Class ClientMedicationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references are kept in fields so the row properties reach each column without a
        ''' name lookup; InitClass fills them on a fresh build, and InitVars fills them when the
        ''' columns already exist.
        ''' </summary>
        Private columnClientMedicationGUID As DataColumn
        Private columnMedicationNotes As DataColumn
        Private columnClientGUID As DataColumn
        Private columnMedicationGUID As DataColumn

        Public Event ClientMedicationsRowChanged As ClientMedicationsRowChangeEventHandler
        Public Event ClientMedicationsRowChanging As ClientMedicationsRowChangeEventHandler
        Public Event ClientMedicationsRowDeleted As ClientMedicationsRowChangeEventHandler
        Public Event ClientMedicationsRowDeleting As ClientMedicationsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientMedications"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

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

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder builds this table's rows; an index outside 0 to
        ''' Count-1 throws IndexOutOfRangeException from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientMedicationsRow
            Get
                Return CType(Me.Rows(index), ClientMedicationsRow)
            End Get
        End Property

        Public ReadOnly Property ClientMedicationGUIDColumn() As DataColumn
            Get
                Return Me.columnClientMedicationGUID
            End Get
        End Property

        Public ReadOnly Property MedicationNotesColumn() As DataColumn
            Get
                Return Me.columnMedicationNotes
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property MedicationGUIDColumn() As DataColumn
            Get
                Return Me.columnMedicationGUID
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ClientMedicationsDataTable = CType(MyBase.Clone, ClientMedicationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add enforces the primary key. Rows from NewClientMedicationsRow carry fresh GUIDs
        ''' and so never clash, but adding a row whose key equals an existing one throws
        ''' ConstraintException.
        ''' </summary>
        Public Overloads Sub AddClientMedicationsRow(ByVal row As ClientMedicationsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Relies on the PrimaryKey set in InitClass and returns Nothing when no row has the given
        ''' key.
        ''' </summary>
        Public Function FindByClientMedicationGUID(ByVal clientMedicationGUID As System.Guid) As ClientMedicationsRow
            Return CType(Me.Rows.Find(New Object() {clientMedicationGUID}), ClientMedicationsRow)
        End Function

        ''' <summary>
        ''' The row is detached and not counted in Count until it is added; its constructor has
        ''' already replaced the Guid.Empty key default with a new GUID.
        ''' </summary>
        Public Function NewClientMedicationsRow() As ClientMedicationsRow
            Return CType(Me.NewRow, ClientMedicationsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove acts as Delete followed by AcceptChanges, so no pending deletion is left for
        ''' an adapter to send; calling Delete on the row keeps one.
        ''' </summary>
        Public Sub RemoveClientMedicationsRow(ByVal row As ClientMedicationsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientMedicationsRow(builder)
        End Function

        ''' <summary>
        ''' The base allocates row arrays of this type, so the result of Select can be cast to an
        ''' array of ClientMedicationsRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientMedicationsRow)
        End Function

        Friend Sub InitVars()
            Me.columnClientMedicationGUID = MyBase.Columns("ClientMedicationGUID")
            Me.columnMedicationNotes = MyBase.Columns("MedicationNotes")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnMedicationGUID = MyBase.Columns("MedicationGUID")
        End Sub

        ''' <summary>
        ''' The Add order fixes the ordinals: 0 ClientMedicationGUID, 1 MedicationNotes, 2
        ''' ClientGUID, 3 MedicationGUID. Only the key column rejects DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientMedicationGUID = New DataColumn("ClientMedicationGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientMedicationGUID.AllowDBNull = False
            Me.columnClientMedicationGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientMedicationGUID)
            Me.columnMedicationNotes = New DataColumn("MedicationNotes", GetType(System.String), Nothing, MappingType.Element)
            ' Assigning a string longer than 250 characters throws ArgumentException: 250
            ' characters store, 251 do not.
            Me.columnMedicationNotes.MaxLength = 250
            MyBase.Columns.Add(Me.columnMedicationNotes)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnMedicationGUID = New DataColumn("MedicationGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnMedicationGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnMedicationGUID)
            Me.PrimaryKey = New DataColumn() {Me.columnClientMedicationGUID}
        End Sub

        ''' <summary>
        ''' The base runs first, so handlers of the untyped RowChanged event see the change before
        ''' the typed one; the three overrides below keep the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientMedicationsRowChanged(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientMedicationsRowChanging(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientMedicationsRowDeleted(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientMedicationsRowDeleting(Me, New ClientMedicationsRowChangeEvent(CType(e.Row, ClientMedicationsRow), e.Action))
        End Sub
    End Class

    Public Class ClientMedicationsRow
        Inherits DataRow
        Private tableClientMedications As ClientMedicationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientMedications = CType(Me.Table, ClientMedicationsDataTable)
            ' Overwrites the Guid.Empty default that NewRow put in, so each row made through
            ' NewClientMedicationsRow starts with its own key.
            Me.ClientMedicationGUID = System.Guid.NewGuid()
        End Sub

        Public Property ClientMedicationGUID() As System.Guid
            Get
                Return CType(Me(Me.tableClientMedications.ClientMedicationGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientMedications.ClientMedicationGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientMedicationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.ClientMedicationGUIDColumn)
        End Function

        Public Sub SetClientMedicationGUIDNull()
            Me(Me.tableClientMedications.ClientMedicationGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' MedicationNotes has no default, so a new row holds DBNull here; converting DBNull to
        ''' String fails, and that failure is rewrapped as StrongTypingException. Check
        ''' IsMedicationNotesNull first.
        ''' </summary>
        Public Property MedicationNotes() As String
            Get
                Try
                    Return CType(Me(Me.tableClientMedications.MedicationNotesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicationNotes because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientMedications.MedicationNotesColumn) = value
            End Set
        End Property

        Public Function IsMedicationNotesNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.MedicationNotesColumn)
        End Function

        Public Sub SetMedicationNotesNull()
            Me(Me.tableClientMedications.MedicationNotesColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row reads Guid.Empty here from the column default; the getter throws only after
        ''' SetClientGUIDNull or when a DBNull has been stored.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClientMedications.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientMedications.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableClientMedications.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property MedicationGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClientMedications.MedicationGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicationGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientMedications.MedicationGUIDColumn) = value
            End Set
        End Property

        Public Function IsMedicationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.MedicationGUIDColumn)
        End Function

        Public Sub SetMedicationGUIDNull()
            Me(Me.tableClientMedications.MedicationGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the row together with the DataRowAction, such as Add, Change or Delete, that the
    ''' base event reported.
    ''' </summary>
    Public Class ClientMedicationsRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientMedicationsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientMedicationsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientMedicationsRow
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
