' Keeps one in-memory table of address records and gives typed access to its eleven columns. The
' outer DataSet creates the table in its constructor and keeps a field pointing at it. The table
' keeps fields pointing at its columns, and every row property reaches its value through those
' table fields. These cached references can go stale, so Clone and any removal from the Tables or
' Relations collection re-run InitVars, which finds the table and its columns again by name. The
' table re-raises row inserts, edits and deletions as typed events that carry the row and its
' DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Address table, filled by the InvoicePrint3DataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint3DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference returned by Address. InitClass sets it at construction, and InitVars looks
    ''' it up again by name, so it becomes Nothing when no table named Address is present.
    ''' </summary>
    Private tableAddress As AddressDataTable

    ''' <summary>
    ''' Tells designers to serialize the table's contents rather than the property reference itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Address() As AddressDataTable
        Get
            ' Returns the cached field instead of searching Tables. It matches the collection only
            ' because Clone and SchemaChanged refresh it.
            Return Me.tableAddress
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' InitClass runs between BeginInit and EndInit, so the schema is built while the DataSet
        ' is flagged as initializing.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        ' Both collections share one handler, and it reacts only to removals.
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint3DataSet = CType(MyBase.Clone, InvoicePrint3DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the Address table in Tables by name, then has that table refresh its own column
    ''' fields. If no table has that name, the field becomes Nothing and the column refresh is
    ''' skipped. If a table with that name is not an AddressDataTable, the CType throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableAddress = CType(Me.Tables("Address"), AddressDataTable)
        If (Not (Me.tableAddress) Is Nothing) Then
            Me.tableAddress.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Receives CollectionChanged from both Tables and Relations, and only Remove triggers a
    ''' refresh, so Add and Refresh leave the cached fields as they are. Example: removing the
    ''' Address table from Tables sets tableAddress to Nothing, and Address then returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName and Namespace are the names this DataSet writes into, and expects in, its
        ' XML and schema output.
        Me.DataSetName = "InvoicePrint3DataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePrint3"
        ' The table constructor already builds every column, so Tables.Add receives a complete
        ' table.
        Me.tableAddress = New AddressDataTable()
        Me.Tables.Add(Me.tableAddress)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events that AddressDataTable raises.
    ''' </summary>
    Public Delegate Sub AddressRowChangeEventHandler(ByVal sender As Object, ByVal e As AddressRowChangeEvent)

    ''' <summary>
    ''' Address table with eleven typed columns. Each DataColumn is cached in a field so AddressRow
    ''' properties can index by column object instead of by name.
    ''' </summary>
    <Serializable()> Public Class AddressDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references that InitClass fills when the table is built and that InitVars
        ''' refreshes by name after cloning or a schema change.
        ''' </summary>
        Private columnAddressGUID As DataColumn
        Private columnAddressLine1 As DataColumn
        Private columnAddressLine2 As DataColumn
        Private columnClientGUID As DataColumn
        Private columnAddressTypeGUID As DataColumn
        Private columnPostcodeGUID As DataColumn
        Private columnAddressType As DataColumn
        Private columnPostcode As DataColumn
        Private columnSuburb As DataColumn
        Private columnStateID As DataColumn
        Private columnStateRegion As DataColumn

        ''' <summary>
        ''' Typed counterparts of RowChanged, RowChanging, RowDeleted and RowDeleting, raised from
        ''' the overrides at the end of this class after the base handlers run.
        ''' </summary>
        Public Event AddressRowChanged As AddressRowChangeEventHandler
        Public Event AddressRowChanging As AddressRowChangeEventHandler
        Public Event AddressRowDeleted As AddressRowChangeEventHandler
        Public Event AddressRowDeleting As AddressRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass, and it is the name the DataSet's InitVars later
            ' uses to find this table.
            Me.TableName = "Address"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted whose deletion has not
                ' yet been accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As AddressRow
            Get
                ' Indexes Rows by position, so an index outside 0 to Count - 1 throws from Rows.
                ' The cast holds because NewRowFromBuilder creates each row as an AddressRow.
                Return CType(Me.Rows(index), AddressRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields the rows typed as Object, and callers cast each one to AddressRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone gets its new instance through CreateInstance, so this cast holds.
            ' InitVars then points the clone's column fields at the columns in the clone's own
            ' Columns collection.
            Dim cln As AddressDataTable = CType(MyBase.Clone, AddressDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' The base class calls this when it needs a fresh table of this type, for example
            ' during Clone.
            Return New AddressDataTable()
        End Function

        ''' <summary>
        ''' Exposes the cached column object, and AddressRow reads and writes through these column
        ''' properties. If InitVars found no column with the matching name, the property returns
        ''' Nothing and the matching row property fails.
        ''' </summary>
        Public ReadOnly Property AddressGUIDColumn() As DataColumn
            Get
                Return Me.columnAddressGUID
            End Get
        End Property

        Public ReadOnly Property AddressLine1Column() As DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        Public ReadOnly Property AddressLine2Column() As DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AddressTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnAddressTypeGUID
            End Get
        End Property

        Public ReadOnly Property PostcodeGUIDColumn() As DataColumn
            Get
                Return Me.columnPostcodeGUID
            End Get
        End Property

        Public ReadOnly Property AddressTypeColumn() As DataColumn
            Get
                Return Me.columnAddressType
            End Get
        End Property

        Public ReadOnly Property PostcodeColumn() As DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property

        Public ReadOnly Property SuburbColumn() As DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property

        Public ReadOnly Property StateIDColumn() As DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        Public ReadOnly Property StateRegionColumn() As DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        Public Overloads Sub AddAddressRow(ByVal row As AddressRow)
            ' Rows.Add throws ArgumentException when the row already belongs to this or another
            ' table, so pass rows made by NewAddressRow.
            Me.Rows.Add(row)
        End Sub

        Public Function NewAddressRow() As AddressRow
            ' NewRow builds the row through NewRowFromBuilder, so the cast holds. The row stays
            ' detached until it is passed to AddAddressRow.
            Return CType(Me.NewRow(), AddressRow)
        End Function

        Public Sub RemoveAddressRow(ByVal row As AddressRow)
            ' Rows.Remove takes the row out at once instead of marking it Deleted as
            ' DataRow.Delete does, so it is not kept as a pending deletion.
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Hook through which every row created in this table becomes an AddressRow.
            Return New AddressRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base class which row type to use when it creates row arrays.
            Return GetType(AddressRow)
        End Function

        ''' <summary>
        ''' Looks each column field up by name in Columns, and a name that is not found leaves that
        ''' field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAddressGUID = MyBase.Columns("AddressGUID")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAddressTypeGUID = MyBase.Columns("AddressTypeGUID")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
            Me.columnAddressType = MyBase.Columns("AddressType")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
        End Sub

        Private Sub InitClass()
            ' Adding the columns in this order fixes each one's ordinal position. The first
            ' argument is the name InitVars looks up later, and the Nothing expression makes each
            ' column a stored column mapped as an XML element.
            Me.columnAddressGUID = New DataColumn("AddressGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAddressGUID.Caption = "Address GUID"
            Me.Columns.Add(Me.columnAddressGUID)
            Me.columnAddressLine1 = New DataColumn("AddressLine1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAddressLine1.Caption = "Address Line1"
            ' Assigning a string longer than 200 characters to either address line throws. The
            ' other string columns have no MaxLength and accept any length.
            Me.columnAddressLine1.MaxLength = 200
            Me.Columns.Add(Me.columnAddressLine1)
            Me.columnAddressLine2 = New DataColumn("AddressLine2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAddressLine2.Caption = "Address Line2"
            Me.columnAddressLine2.MaxLength = 200
            Me.Columns.Add(Me.columnAddressLine2)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            Me.Columns.Add(Me.columnClientGUID)
            Me.columnAddressTypeGUID = New DataColumn("AddressTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAddressTypeGUID.Caption = "Address Type GUID"
            Me.Columns.Add(Me.columnAddressTypeGUID)
            Me.columnPostcodeGUID = New DataColumn("PostcodeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPostcodeGUID.Caption = "Postcode GUID"
            Me.Columns.Add(Me.columnPostcodeGUID)
            Me.columnAddressType = New DataColumn("AddressType", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAddressType.Caption = "Address Type"
            Me.Columns.Add(Me.columnAddressType)
            Me.columnPostcode = New DataColumn("Postcode", GetType(System.String), Nothing, MappingType.Element)
            ' Postcode and Suburb get no Caption, so their caption falls back to the column name.
            Me.Columns.Add(Me.columnPostcode)
            Me.columnSuburb = New DataColumn("Suburb", GetType(System.String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnSuburb)
            ' StateID is the only integer column, which is why its row property returns Integer.
            Me.columnStateID = New DataColumn("StateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnStateID.Caption = "State ID"
            Me.Columns.Add(Me.columnStateID)
            Me.columnStateRegion = New DataColumn("StateRegion", GetType(System.String), Nothing, MappingType.Element)
            Me.columnStateRegion.Caption = "State Region"
            Me.Columns.Add(Me.columnStateRegion)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so ordinary RowChanged handlers run before the typed
            ' event. e.Row is cast because this table creates every row as an AddressRow.
            MyBase.OnRowChanged(e)
            RaiseEvent AddressRowChanged(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised before a change is applied. An exception thrown by a handler here propagates
            ' to the code that made the change, which aborts it.
            MyBase.OnRowChanging(e)
            RaiseEvent AddressRowChanging(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Raised after a row has been marked deleted, once the base RowDeleted handlers have
            ' run.
            MyBase.OnRowDeleted(e)
            RaiseEvent AddressRowDeleted(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Raised before deletion, and as with RowChanging, an exception from a handler stops
            ' the delete.
            MyBase.OnRowDeleting(e)
            RaiseEvent AddressRowDeleting(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties reach values through the table's cached DataColumn objects. Each
    ''' value has a getter that throws on DBNull, plus Is...Null and Set...Null helpers.
    ''' </summary>
    Public Class AddressRow
        Inherits DataRow
        ''' <summary>
        ''' Owning table captured at construction; every property call uses it to fetch the column
        ''' object.
        ''' </summary>
        Private tableAddress As AddressDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set from the DataRowBuilder, so this picks up the
            ' AddressDataTable in which the row was created.
            Me.tableAddress = CType(Me.Table, AddressDataTable)
        End Sub

        Public Property AddressGUID() As System.Guid
            Get
                ' Casting DBNull to Guid throws InvalidCastException, which is rethrown as
                ' StrongTypingException, so check IsAddressGUIDNull first. Example: a row from
                ' NewAddressRow with nothing assigned holds DBNull here, so reading AddressGUID
                ' throws.
                Try
                    Return CType(Me(Me.tableAddress.AddressGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.AddressGUIDColumn) = value
            End Set
        End Property

        Public Function IsAddressGUIDNull() As Boolean
            ' Returns True exactly when the value is DBNull, which is the case where the getter
            ' throws.
            Return Me.IsNull(Me.tableAddress.AddressGUIDColumn)
        End Function

        Public Sub SetAddressGUIDNull()
            ' After this call, reading AddressGUID throws until a Guid is assigned again.
            Me(Me.tableAddress.AddressGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressLine1() As String
            Get
                Try
                    ' With Option Strict Off, CType from DBNull to String still throws
                    ' InvalidCastException, which is rethrown here. An empty string is returned as
                    ' is and is distinct from DBNull.
                    Return CType(Me(Me.tableAddress.AddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning more than 200 characters throws because of the column's MaxLength.
                Me(Me.tableAddress.AddressLine1Column) = value
            End Set
        End Property

        Public Function IsAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine1Column)
        End Function

        Public Sub SetAddressLine1Null()
            Me(Me.tableAddress.AddressLine1Column) = System.Convert.DBNull
        End Sub

        Public Property AddressLine2() As String
            Get
                Try
                    ' Follows the same DBNull rule as AddressLine1 and is limited to 200
                    ' characters by its column.
                    Return CType(Me(Me.tableAddress.AddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.AddressLine2Column) = value
            End Set
        End Property

        Public Function IsAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine2Column)
        End Function

        Public Sub SetAddressLine2Null()
            Me(Me.tableAddress.AddressLine2Column) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' Same DBNull-to-StrongTypingException rule as AddressGUID, so test
                    ' IsClientGUIDNull before reading.
                    Return CType(Me(Me.tableAddress.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableAddress.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressTypeGUID() As System.Guid
            Get
                Try
                    ' Reads the GUID independently of the AddressType text, so one can be DBNull
                    ' while the other holds a value.
                    Return CType(Me(Me.tableAddress.AddressTypeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.AddressTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressTypeGUIDColumn)
        End Function

        Public Sub SetAddressTypeGUIDNull()
            Me(Me.tableAddress.AddressTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PostcodeGUID() As System.Guid
            Get
                Try
                    ' PostcodeGUID and the Postcode text are separate columns and are nulled and
                    ' set separately.
                    Return CType(Me(Me.tableAddress.PostcodeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.PostcodeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPostcodeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeGUIDColumn)
        End Function

        Public Sub SetPostcodeGUIDNull()
            Me(Me.tableAddress.PostcodeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressType() As String
            Get
                Try
                    ' String getter that throws on DBNull. The column has no MaxLength, so any
                    ' length can be stored.
                    Return CType(Me(Me.tableAddress.AddressTypeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.AddressTypeColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressTypeColumn)
        End Function

        Public Sub SetAddressTypeNull()
            Me(Me.tableAddress.AddressTypeColumn) = System.Convert.DBNull
        End Sub

        Public Property Postcode() As String
            Get
                Try
                    ' Postcode is stored as text, so leading zeros and non-digit characters are
                    ' kept as given.
                    Return CType(Me(Me.tableAddress.PostcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.PostcodeColumn) = value
            End Set
        End Property

        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeColumn)
        End Function

        Public Sub SetPostcodeNull()
            Me(Me.tableAddress.PostcodeColumn) = System.Convert.DBNull
        End Sub

        Public Property Suburb() As String
            Get
                Try
                    ' Same DBNull rule as the other string columns, with no length limit.
                    Return CType(Me(Me.tableAddress.SuburbColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.SuburbColumn) = value
            End Set
        End Property

        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.tableAddress.SuburbColumn)
        End Function

        Public Sub SetSuburbNull()
            Me(Me.tableAddress.SuburbColumn) = System.Convert.DBNull
        End Sub

        Public Property StateID() As Integer
            Get
                Try
                    ' CType from DBNull to Integer throws instead of returning 0, so a missing
                    ' StateID never reads as zero; test IsStateIDNull to tell the two apart.
                    Return CType(Me(Me.tableAddress.StateIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAddress.StateIDColumn) = value
            End Set
        End Property

        Public Function IsStateIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateIDColumn)
        End Function

        Public Sub SetStateIDNull()
            Me(Me.tableAddress.StateIDColumn) = System.Convert.DBNull
        End Sub

        Public Property StateRegion() As String
            Get
                Try
                    ' String getter that throws StrongTypingException on DBNull, like the other
                    ' text columns.
                    Return CType(Me(Me.tableAddress.StateRegionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.StateRegionColumn) = value
            End Set
        End Property

        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateRegionColumn)
        End Function

        Public Sub SetStateRegionNull()
            ' After this call, reading StateRegion throws until a string is assigned.
            Me(Me.tableAddress.StateRegionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments carrying the row and the DataRowAction passed on from the base event. Both
    ''' are fixed at construction and exposed read-only.
    ''' </summary>
    Public Class AddressRowChangeEvent
        Inherits EventArgs
        Private eventRow As AddressRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AddressRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AddressRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Tells handlers what happened to the row, such as Add, Change, Delete or Commit.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
