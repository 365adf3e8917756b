' Holds, in one ten-column table, a set of client rows with identifiers, names, birth date, age,
' deceased flag, practitioner number, last appointment date and appointment count, and exposes
' them through typed classes. The outer DataSet creates one ClientDataTable at construction and
' caches it. The table caches its ten DataColumn objects, and each ClientRow caches its table and
' reads and writes cells through those fields. InitVars rebuilds both caches by name after Clone
' or when a table or relation is removed; the data set's InitVars calls the table's. Row changes
' raise the base events first, then typed events that carry the ClientRow and its action.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientBirthdays data provider: clients whose birthday falls in a range,
''' with age, last appointment date and appointment count. Its adapters (MPBF.SQL, MPBF.SQLCE) fill
''' it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpClientBirthdaysDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table that InitClass creates. The Client property returns it, and
    ''' InitVars rebinds it after cloning or schema removal.
    ''' </summary>
    Private tableClient As ClientDataTable

    Public Sub New()
        MyBase.New()
        ' The table is built inside BeginInit/EndInit. The handlers are attached after InitClass,
        ' so adding the initial table never reaches SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        ' Removals from Tables or Relations trigger SchemaChanged, which rebinds the cached
        ' fields.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes a designer serialise the table's contents, not replace the
    ''' read-only reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            Return Me.tableClient
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema without rows. The cast throws InvalidCastException if
        ' the copy is another type, and InitVars binds the clone's fields to its own table and
        ' columns, not to this set's.
        Dim cln As dpClientBirthdaysDataSet = CType(MyBase.Clone, dpClientBirthdaysDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Finds the table by the name "Client". If it is absent, the field becomes Nothing, column
        ' rebinding is skipped, and the Client property returns Nothing.
        Me.tableClient = CType(MyBase.Tables("Client"), ClientDataTable)
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Added items cannot make the cached references stale. A removed "Client" table would
        ' leave the field pointing outside this set, so only Remove triggers a rebind.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' These names become the root element name and XML namespace when the set is read or
        ' written as XML.
        Me.DataSetName = "dpClientBirthdaysDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientBirthdays"
        Me.tableClient = New ClientDataTable()
        MyBase.Tables.Add(Me.tableClient)
    End Sub

    ''' <summary>
    ''' Signature of the four typed client row events; the handler gets the table as sender and a
    ''' ClientRowChangeEvent.
    ''' </summary>
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)

    ''' <summary>
    ''' A DataTable whose rows are ClientRow objects. NewRowFromBuilder makes every row created or
    ''' filled here that type, so the casts in Item and the event overrides hold.
    ''' </summary>
    <Serializable()> Public Class ClientDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached columns used by ClientRow to index cells without name lookups. InitClass creates
        ''' them and InitVars rebinds them after cloning.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnDateOfBirth As DataColumn
        Private columnClientAge As DataColumn
        Private columnDeceased As DataColumn
        Private columnClientPractitionerID As DataColumn
        Private columnLastAppointmentDate As DataColumn
        Private columnAppointmentQty As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Raised after the base RowChanged handling with the same action, for example Add when a
        ''' row joins the table or Change after a property setter runs.
        ''' </summary>
        Public Event ClientRowChanged As ClientRowChangeEventHandler
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        Public Event ClientRowDeleting As ClientRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "Client" must match the name the data set's InitVars looks up, or the cached table
            ' field ends up Nothing after a rebind.
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted that have not been accepted.
        ''' Browsable(False) hides it from property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                ' An index outside 0 to Count-1 throws from Rows. The cast holds for rows this
                ' table created.
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows in order as Object; each item is a ClientRow, and rows marked
            ' Deleted are included.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' Copies the columns but no rows, then rebinds the clone's ten column fields so its
            ' rows read its own columns.
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must have been made by NewClientRow on this table and not already added. Adding
        ''' it raises RowChanging and RowChanged with the Add action.
        ''' </summary>
        Public Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        Public Function AddClientRow(ByVal clientGUID As System.Guid, ByVal clientFirstLastName As String, ByVal dateOfBirth As Date, ByVal clientAge As Integer, ByVal deceased As Boolean, ByVal clientPractitionerID As Integer, ByVal lastAppointmentDate As Date, ByVal appointmentQty As Integer, ByVal friendlyClientID As String, ByVal preferredName As String) As ClientRow
            Dim rowClientRow As ClientRow = CType(Me.NewRow, ClientRow)
            ' Positions follow the InitClass column order: clientGUID is 0, dateOfBirth 2,
            ' clientAge 3, deceased 4, clientPractitionerID 5, lastAppointmentDate 6,
            ' appointmentQty 7 and preferredName 9. Swapping clientAge and clientPractitionerID
            ' here would silently store each in the other's column, since both are Int32.
            rowClientRow.ItemArray = New Object() {clientGUID, clientFirstLastName, dateOfBirth, clientAge, deceased, clientPractitionerID, lastAppointmentDate, appointmentQty, friendlyClientID, preferredName}
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function

        Public Function NewClientRow() As ClientRow
            ' Returns a detached row that raises no events and is not counted until it is passed
            ' to AddClientRow.
            Return CType(Me.NewRow, ClientRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Used by NewRow and by fills, so every row in this table is a ClientRow.
            Return New ClientRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Reports ClientRow as the row type when the base table allocates typed row arrays.
            Return GetType(ClientRow)
        End Function

        Public Sub RemoveClientRow(ByVal row As ClientRow)
            ' Removes the row outright instead of marking it Deleted, so no pending delete remains
            ' for an adapter.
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

        Public ReadOnly Property DateOfBirthColumn() As DataColumn
            Get
                Return Me.columnDateOfBirth
            End Get
        End Property

        Public ReadOnly Property ClientAgeColumn() As DataColumn
            Get
                Return Me.columnClientAge
            End Get
        End Property

        Public ReadOnly Property DeceasedColumn() As DataColumn
            Get
                Return Me.columnDeceased
            End Get
        End Property

        Public ReadOnly Property ClientPractitionerIDColumn() As DataColumn
            Get
                Return Me.columnClientPractitionerID
            End Get
        End Property

        Public ReadOnly Property LastAppointmentDateColumn() As DataColumn
            Get
                Return Me.columnLastAppointmentDate
            End Get
        End Property

        Public ReadOnly Property AppointmentQtyColumn() As DataColumn
            Get
                Return Me.columnAppointmentQty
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
            ' Name lookups; a missing column leaves its field Nothing.
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.columnClientAge = MyBase.Columns("ClientAge")
            Me.columnDeceased = MyBase.Columns("Deceased")
            Me.columnClientPractitionerID = MyBase.Columns("ClientPractitionerID")
            Me.columnLastAppointmentDate = MyBase.Columns("LastAppointmentDate")
            Me.columnAppointmentQty = MyBase.Columns("AppointmentQty")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        Private Sub InitClass()
            ' Each column has no expression and maps to an XML element. No column is non-nullable
            ' or unique and there is no primary key, so DBNull values and duplicate clients are
            ' both accepted. The Add order is the ItemArray order.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnDateOfBirth = New DataColumn("DateOfBirth", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnDateOfBirth.Caption = "Date Of Birth"
            MyBase.Columns.Add(Me.columnDateOfBirth)
            Me.columnClientAge = New DataColumn("ClientAge", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientAge.Caption = "Client Age"
            MyBase.Columns.Add(Me.columnClientAge)
            ' Deceased gets no Caption, so its caption reads as the column name "Deceased".
            Me.columnDeceased = New DataColumn("Deceased", GetType(System.Boolean), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnDeceased)
            Me.columnClientPractitionerID = New DataColumn("ClientPractitionerID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientPractitionerID.Caption = "Client Practitioner ID"
            MyBase.Columns.Add(Me.columnClientPractitionerID)
            Me.columnLastAppointmentDate = New DataColumn("LastAppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnLastAppointmentDate.Caption = "Last Appointment Date"
            MyBase.Columns.Add(Me.columnLastAppointmentDate)
            ' Like ClientAge and ClientPractitionerID, this column is Int32, so a value outside
            ' the Int32 range cannot be stored.
            Me.columnAppointmentQty = New DataColumn("AppointmentQty", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnAppointmentQty.Caption = "Appointment Qty"
            MyBase.Columns.Add(Me.columnAppointmentQty)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, then the typed event, which casts e.Row to ClientRow.
            MyBase.OnRowChanged(e)
            RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one client row. Each property uses the column cached on the table, and each
    ''' column has an Is…Null test and a Set…Null writer.
    ''' </summary>
    Public Class ClientRow
        Inherits DataRow
        Private tableClient As ClientDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Cached when the row is built, because the builder has already attached the row to
            ' its table.
            Me.tableClient = CType(Me.Table, ClientDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A DBNull cell fails the cast with InvalidCastException, which is rethrown as
                    ' StrongTypingException; test IsClientGUIDNull first.
                    Return CType(Me(Me.tableClient.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' For a row in the table, this raises RowChanging and RowChanged with the Change
                ' action.
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Stores DBNull.Value, so IsClientGUIDNull returns True afterwards and the getter
            ' throws.
            Me(Me.tableClient.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                Try
                    ' Only DBNull throws; an empty string reads back as "".
                    Return CType(Me(Me.tableClient.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableClient.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property DateOfBirth() As Date
            Get
                Try
                    ' A NULL birth date is never replaced with a default date; the getter throws,
                    ' so test IsDateOfBirthNull first.
                    Return CType(Me(Me.tableClient.DateOfBirthColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DateOfBirth because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClient.DateOfBirthColumn) = value
            End Set
        End Property

        Public Function IsDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.tableClient.DateOfBirthColumn)
        End Function

        Public Sub SetDateOfBirthNull()
            Me(Me.tableClient.DateOfBirthColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientAge() As Integer
            Get
                Try
                    ' The column is Int32, so the cast unboxes directly. A DBNull age throws
                    ' rather than reading as 0.
                    Return CType(Me(Me.tableClient.ClientAgeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientAge because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.ClientAgeColumn) = value
            End Set
        End Property

        Public Function IsClientAgeNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientAgeColumn)
        End Function

        Public Sub SetClientAgeNull()
            Me(Me.tableClient.ClientAgeColumn) = System.Convert.DBNull
        End Sub

        Public Property Deceased() As Boolean
            Get
                Try
                    ' DBNull is not read as False; the getter throws, so test IsDeceasedNull
                    ' before using the flag.
                    Return CType(Me(Me.tableClient.DeceasedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Deceased because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableClient.DeceasedColumn) = value
            End Set
        End Property

        Public Function IsDeceasedNull() As Boolean
            Return Me.IsNull(Me.tableClient.DeceasedColumn)
        End Function

        Public Sub SetDeceasedNull()
            Me(Me.tableClient.DeceasedColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientPractitionerID() As Integer
            Get
                Try
                    ' A DBNull cell throws instead of returning 0, so test
                    ' IsClientPractitionerIDNull first.
                    Return CType(Me(Me.tableClient.ClientPractitionerIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.ClientPractitionerIDColumn) = value
            End Set
        End Property

        Public Function IsClientPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientPractitionerIDColumn)
        End Function

        Public Sub SetClientPractitionerIDNull()
            Me(Me.tableClient.ClientPractitionerIDColumn) = System.Convert.DBNull
        End Sub

        Public Property LastAppointmentDate() As Date
            Get
                Try
                    ' A DBNull date throws StrongTypingException; callers that accept a missing
                    ' date test IsLastAppointmentDateNull first.
                    Return CType(Me(Me.tableClient.LastAppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastAppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClient.LastAppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsLastAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastAppointmentDateColumn)
        End Function

        Public Sub SetLastAppointmentDateNull()
            Me(Me.tableClient.LastAppointmentDateColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentQty() As Integer
            Get
                Try
                    ' DBNull is not read as 0; the getter throws, so check IsAppointmentQtyNull
                    ' first.
                    Return CType(Me(Me.tableClient.AppointmentQtyColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentQty because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.AppointmentQtyColumn) = value
            End Set
        End Property

        Public Function IsAppointmentQtyNull() As Boolean
            Return Me.IsNull(Me.tableClient.AppointmentQtyColumn)
        End Function

        Public Sub SetAppointmentQtyNull()
            Me(Me.tableClient.AppointmentQtyColumn) = System.Convert.DBNull
        End Sub

        Public Property FriendlyClientID() As String
            Get
                Try
                    ' An empty string is a stored value; only DBNull makes this getter throw.
                    Return CType(Me(Me.tableClient.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableClient.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredName() As String
            Get
                Try
                    ' Only DBNull throws here; test IsPreferredNameNull first when the cell may be
                    ' empty.
                    Return CType(Me(Me.tableClient.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableClient.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Arguments for the typed client events. They carry the same row and DataRowAction as the base
    ''' event, set once at construction.
    ''' </summary>
    Public Class ClientRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientRow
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
