' Holds medications in memory as a DataSet with one typed table, keyed by a Guid, plus a text
' column limited to 100 characters. InitClass builds the table and caches it, the table caches its
' columns, and each row caches its table, so typed property access needs no name lookups. InitVars
' re-binds these cached fields after Clone and after a table or relation is removed. Untyped row
' events from the base DataTable are raised again as typed events carrying the typed row and its
' action.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Medications table, filled and saved by the MedicationsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class MedicationsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference. InitVars sets it to Nothing when no table named Medications remains
    ''' in Tables.
    ''' </summary>
    Private tableMedications As MedicationsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Medications() As MedicationsDataTable
        Get
            Return Me.tableMedications
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the setup so the table creation and handler wiring form one
    ''' initialization.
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
        Dim cln As MedicationsDataSet = CType(MyBase.Clone, MedicationsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by name; CType of a missing table gives Nothing, so the column refresh runs
    ''' only when the table exists.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableMedications = CType(Me.Tables("Medications"), MedicationsDataTable)
        If (Not (Me.tableMedications) Is Nothing) Then
            Me.tableMedications.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Called for changes to both Tables and Relations, but only a Remove triggers the re-bind.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The DataSet name and namespace given here apply when the data is serialized to or from XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "MedicationsDataSet"
        Me.Namespace = "http://www.tempuri.org/Medications"
        Me.tableMedications = New MedicationsDataTable()
        Me.Tables.Add(Me.tableMedications)
    End Sub

    Public Delegate Sub MedicationsRowChangeEventHandler(ByVal sender As Object, ByVal e As MedicationsRowChangeEvent)

    ''' <summary>
    ''' Typed table whose Medication column has no caption set, so it keeps the column name as its
    ''' caption.
    ''' </summary>
    <Serializable()> Public Class MedicationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnMedicationGUID As DataColumn
        Private columnMedication As DataColumn

        Public Event MedicationsRowChanged As MedicationsRowChangeEventHandler
        Public Event MedicationsRowChanging As MedicationsRowChangeEventHandler
        Public Event MedicationsRowDeleted As MedicationsRowChangeEventHandler
        Public Event MedicationsRowDeleting As MedicationsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Medications"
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
        ''' Positional access; an index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MedicationsRow
            Get
                Return CType(Me.Rows(index), MedicationsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumeration runs over Rows as is, including rows marked Deleted that have not been
        ''' accepted.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance, which makes the cast valid.
        ''' InitVars then re-points the column fields at the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As MedicationsDataTable = CType(MyBase.Clone, MedicationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New MedicationsDataTable()
        End Function

        Public ReadOnly Property MedicationGUIDColumn() As DataColumn
            Get
                Return Me.columnMedicationGUID
            End Get
        End Property

        Public ReadOnly Property MedicationColumn() As DataColumn
            Get
                Return Me.columnMedication
            End Get
        End Property

        ''' <summary>
        ''' Adding a row whose Guid is already present violates the primary key and raises a
        ''' ConstraintException.
        ''' </summary>
        Public Overloads Sub AddMedicationsRow(ByVal row As MedicationsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is detached and already carries a fresh Guid; it is not in the table until
        ''' AddMedicationsRow is called.
        ''' </summary>
        Public Function NewMedicationsRow() As MedicationsRow
            Return CType(Me.NewRow(), MedicationsRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection outright, so no pending delete is left to send on a
        ''' later save.
        ''' </summary>
        Public Sub RemoveMedicationsRow(ByVal row As MedicationsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Primary-key lookup; returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByMedicationGUID(ByVal medicationGUID As System.Guid) As MedicationsRow
            Return CType(Me.Rows.Find(New Object() {medicationGUID}), MedicationsRow)
        End Function

        ''' <summary>
        ''' Used by the base table for every row it creates, including rows filled from a data
        ''' source, so each row is a MedicationsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MedicationsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MedicationsRow)
        End Function

        ''' <summary>
        ''' Refreshes the cached columns by name. A missing column leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMedicationGUID = MyBase.Columns("MedicationGUID")
            Me.columnMedication = MyBase.Columns("Medication")
        End Sub

        ''' <summary>
        ''' The key column refuses DBNull and duplicate values, and its Guid.Empty default is
        ''' replaced by the row constructor. Medication strings over 100 characters are rejected
        ''' when assigned. The primary key is set after both columns exist.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMedicationGUID = New DataColumn("MedicationGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnMedicationGUID.AllowDBNull = False
            Me.columnMedicationGUID.Unique = True
            Me.columnMedicationGUID.DefaultValue = System.Guid.Empty
            Me.columnMedicationGUID.Caption = "Medication GUID"
            Me.Columns.Add(Me.columnMedicationGUID)
            Me.columnMedication = New DataColumn("Medication", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMedication.MaxLength = 100
            Me.Columns.Add(Me.columnMedication)
            Me.PrimaryKey = New DataColumn() {Me.columnMedicationGUID}
        End Sub

        ''' <summary>
        ''' Each override calls the base first, so untyped handlers run before the typed event is
        ''' raised.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MedicationsRowChanged(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MedicationsRowChanging(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MedicationsRowDeleted(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MedicationsRowDeleting(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub
    End Class

    Public Class MedicationsRow
        Inherits DataRow
        Private tableMedications As MedicationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMedications = CType(Me.Table, MedicationsDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.MedicationGUID = System.Guid.NewGuid()
        End Sub

        Public Property MedicationGUID() As System.Guid
            Get
                ' No DBNull check is needed because the key column disallows DBNull.
                Return CType(Me(Me.tableMedications.MedicationGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableMedications.MedicationGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' For rows in the table this stays False, given AllowDBNull False on the key column.
        ''' </summary>
        Public Function IsMedicationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableMedications.MedicationGUIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value fails the cast to String and surfaces as StrongTypingException. Test
        ''' IsMedicationNull before reading a value that may be missing.
        ''' </summary>
        Public Property Medication() As String
            Get
                Try
                    Return CType(Me(Me.tableMedications.MedicationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Medication because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMedications.MedicationColumn) = value
            End Set
        End Property

        Public Function IsMedicationNull() As Boolean
            Return Me.IsNull(Me.tableMedications.MedicationColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull, which the Medication column allows.
        ''' </summary>
        Public Sub SetMedicationNull()
            Me(Me.tableMedications.MedicationColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction that the base table reported for it.
    ''' </summary>
    Public Class MedicationsRowChangeEvent
        Inherits EventArgs
        Private eventRow As MedicationsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MedicationsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MedicationsRow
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
