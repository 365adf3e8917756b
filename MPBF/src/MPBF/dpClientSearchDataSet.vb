' Holds the results of a client lookup in memory as one typed table whose rows expose each field
' as a typed property. The data set builds its Phone table once in the constructor and keeps it in
' a field. The table keeps its eight column objects the same way, and each row keeps a reference
' to its table, so accessors can index by column object. Clone and schema removal rebind these
' cached references by name, so the names used in InitClass and InitVars must stay in step. Row
' events from the base table are raised again as typed events that carry the row and its action.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientSearch data provider: clients found by phone number or name, one
''' row per phone. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpClientSearchDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table named Phone. InitClass sets it and InitVars refreshes it; it
    ''' becomes Nothing once that table has been removed from Tables.
    ''' </summary>
    Private tablePhone As PhoneDataTable

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the setup. The handlers are attached only after InitClass,
        ' so adding the Phone table here never reaches SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        ' A removal in either the table or the relation collection reruns InitVars. Adds are
        ' ignored by SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Phone() As PhoneDataTable
        Get
            ' Returns Nothing after the Phone table has been removed from the data set, because
            ' SchemaChanged has then looked up a name that is no longer present.
            Return Me.tablePhone
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema, without rows, into a new instance of this class.
        ' InitVars then points tablePhone and its column fields at the copy's own table, so typed
        ' access on the clone works on the clone.
        Dim cln As dpClientSearchDataSet = CType(MyBase.Clone, dpClientSearchDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The table is looked up by name, so renaming it in the table constructor without changing
        ' this string leaves the field Nothing. The collection returns Nothing for an unknown
        ' name, and the check below guards against that.
        Me.tablePhone = CType(MyBase.Tables("Phone"), PhoneDataTable)
        If (Not (Me.tablePhone) Is Nothing) Then
            Me.tablePhone.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter here: after one, the cached field may refer to a table that is no
        ' longer in the set, so it is fetched again by name.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The data set name and XML namespace are what appear when the set is written as XML or as
        ' a schema. Changing either changes that output.
        Me.DataSetName = "dpClientSearchDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientSearch"
        Me.tablePhone = New PhoneDataTable()
        MyBase.Tables.Add(Me.tablePhone)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events. The argument already carries the row cast to
    ''' PhoneRow.
    ''' </summary>
    Public Delegate Sub PhoneRowChangeEventHandler(ByVal sender As Object, ByVal e As PhoneRowChangeEvent)

    ''' <summary>
    ''' Implements IEnumerable over its rows so a For Each can run directly on the table. Each
    ''' column is kept in a field so that row accessors avoid name lookups.
    ''' </summary>
    <Serializable()> Public Class PhoneDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' These column fields are filled by InitClass on construction and by InitVars after
        ''' cloning. PhoneRow reads them through the Column properties below.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnPhoneNo As DataColumn
        Private columnClientEntryTypeID As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Each event fires after the matching base DataTable event, from the overrides at the end
        ''' of this class.
        ''' </summary>
        Public Event PhoneRowChanged As PhoneRowChangeEventHandler
        Public Event PhoneRowChanging As PhoneRowChangeEventHandler
        Public Event PhoneRowDeleted As PhoneRowChangeEventHandler
        Public Event PhoneRowDeleting As PhoneRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass runs, and the data set's InitVars finds this table
            ' under exactly this name.
            Me.TableName = "Phone"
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As PhoneRow
            Get
                ' The cast holds because rows created by this table come from NewRowFromBuilder as
                ' PhoneRow. An index outside 0 to Count - 1 throws from the Rows collection.
                Return CType(Me.Rows(index), PhoneRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields rows typed as Object. A For Each with a PhoneRow loop variable casts each
            ' one.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' DataTable.Clone copies columns but not rows. Without InitVars the column fields
            ' would still reference the source table's columns, and indexing the clone's rows with
            ' them would throw.
            Dim cln As PhoneDataTable = CType(MyBase.Clone, PhoneDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddPhoneRow(ByVal row As PhoneRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddPhoneRow(ByVal clientGUID As System.Guid, ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientEntryTypeID As Integer, ByVal friendlyClientID As String, ByVal preferredName As String) As PhoneRow
            Dim rowPhoneRow As PhoneRow = CType(Me.NewRow, PhoneRow)
            ' Values must follow the column order set in InitClass. For example, the sixth value,
            ' clientEntryTypeID, lands in the sixth column, ClientEntryTypeID. Adding a column
            ' there means extending this array at the same position.
            rowPhoneRow.ItemArray = New Object() {clientGUID, clientFirstLastName, firstName, lastName, phoneNo, clientEntryTypeID, friendlyClientID, preferredName}
            ' Adding the row raises RowChanging and RowChanged with action Add, and so also the
            ' typed Phone events.
            Me.Rows.Add(rowPhoneRow)
            Return rowPhoneRow
        End Function

        Public Function NewPhoneRow() As PhoneRow
            ' The row stays detached until it is passed to AddPhoneRow or Rows.Add. Every field
            ' starts as DBNull, since no column sets a default value.
            Return CType(Me.NewRow, PhoneRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow calls this, which is what makes every row built by this table a PhoneRow.
            Return New PhoneRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base table which row class it holds, which it uses when it creates arrays
            ' of rows.
            Return GetType(PhoneRow)
        End Function

        Public Sub RemovePhoneRow(ByVal row As PhoneRow)
            ' Remove takes the row out of the collection at once instead of marking it Deleted, so
            ' GetChanges will not report it afterwards.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property PhoneNoColumn() As DataColumn
            Get
                Return Me.columnPhoneNo
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        Friend Sub InitVars()
            ' Rebinds each field by column name. A name that is not present yields Nothing, after
            ' which any row accessor using that column fails.
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnPhoneNo = MyBase.Columns("PhoneNo")
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        Private Sub InitClass()
            ' No column restricts nulls or sets a default, which is why each field has Is…Null and
            ' Set…Null methods. MappingType.Element writes each value as a child element in XML.
            ' The add order below fixes the ItemArray order that AddPhoneRow relies on.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' Captions are display text only; bound controls may show them as column headers.
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnPhoneNo = New DataColumn("PhoneNo", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPhoneNo.Caption = "Phone No"
            MyBase.Columns.Add(Me.columnPhoneNo)
            Me.columnClientEntryTypeID = New DataColumn("ClientEntryTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientEntryTypeID.Caption = "Client Entry Type ID"
            MyBase.Columns.Add(Me.columnClientEntryTypeID)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Calling the base first lets ordinary RowChanged subscribers run before the typed
            ' PhoneRowChanged handlers. The cast succeeds because every row in this table is a
            ' PhoneRow.
            MyBase.OnRowChanged(e)
            RaiseEvent PhoneRowChanged(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' RowChanging fires before the change is committed, so a handler that throws here
            ' stops the edit.
            MyBase.OnRowChanging(e)
            RaiseEvent PhoneRowChanging(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' The deleted event comes after the row has entered the Deleted state. Its field
            ' values can then no longer be read through the typed properties, since the row has no
            ' current version.
            MyBase.OnRowDeleted(e)
            RaiseEvent PhoneRowDeleted(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PhoneRowDeleting(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one row. Each field has a getter that fails on DBNull, a setter, and a pair of
    ''' methods to test for and to store DBNull.
    ''' </summary>
    Public Class PhoneRow
        Inherits DataRow
        Private tablePhone As PhoneDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so that accessors can reach its column fields. Rows are only
            ' built through the table's NewRowFromBuilder, so the cast holds.
            Me.tablePhone = CType(Me.Table, PhoneDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                ' Reading a DBNull field makes the cast throw InvalidCastException, which is
                ' rethrown as StrongTypingException with the original exception inside. Call
                ' IsClientGUIDNull first when the value may be missing.
                Try
                    Return CType(Me(Me.tablePhone.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tablePhone.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Stores DBNull, the value that IsClientGUIDNull tests for. The Guid setter has no way
            ' to express a missing value.
            Me(Me.tablePhone.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                ' The same DBNull rule applies to text: an empty string is returned as it is, but
                ' a missing value throws.
                Try
                    Return CType(Me(Me.tablePhone.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tablePhone.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tablePhone.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tablePhone.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tablePhone.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tablePhone.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tablePhone.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property PhoneNo() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.PhoneNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PhoneNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.PhoneNoColumn) = value
            End Set
        End Property

        Public Function IsPhoneNoNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneNoColumn)
        End Function

        Public Sub SetPhoneNoNull()
            Me(Me.tablePhone.PhoneNoColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientEntryTypeID() As Integer
            Get
                ' The column holds Int32, so a stored value comes back unchanged. DBNull still
                ' throws, so test IsClientEntryTypeIDNull before reading.
                Try
                    Return CType(Me(Me.tablePhone.ClientEntryTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablePhone.ClientEntryTypeIDColumn) = value
            End Set
        End Property

        Public Function IsClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.ClientEntryTypeIDColumn)
        End Function

        Public Sub SetClientEntryTypeIDNull()
            Me(Me.tablePhone.ClientEntryTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tablePhone.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tablePhone.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablePhone.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tablePhone.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Pairs the typed row with the DataRowAction reported by the base event, for example Add for a
    ''' new row or Delete from the deleting events. Both values are fixed at construction.
    ''' </summary>
    Public Class PhoneRowChangeEvent
        Inherits EventArgs
        Private eventRow As PhoneRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As PhoneRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PhoneRow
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
