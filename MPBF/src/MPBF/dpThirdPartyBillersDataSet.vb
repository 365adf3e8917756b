' Wraps one DataTable named Client, with eight nullable columns, in typed classes so callers read
' and write rows through properties instead of column names and casts. The data set builds the
' table in its constructor and keeps it in a field. ClientDataTable keeps each of its DataColumn
' objects in a field, and ClientRow reaches every value through those fields. Because the fields
' are plain references, InitVars re-reads them by name after Clone and after a removal, so it
' depends on the names given in the InitClass methods and the table constructor. Row events from
' the base table are raised again as typed events that carry a ClientRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpThirdPartyBillers data provider: the third parties that can be billed,
''' with their display names. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or
''' relations.
''' </summary>
<Serializable()> _
Public Class dpThirdPartyBillersDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the Client table. InitVars resets it from Tables("Client"), so it
    ''' becomes Nothing once that table is removed from the set.
    ''' </summary>
    Private tableClient As ClientDataTable

    Public Sub New()
        MyBase.New()
        ' InitClass runs between BeginInit and EndInit, the ISupportInitialize pair that DataSet
        ' implements, so the schema is built while the set is marked as initializing.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass, so adding the Client table never reaches
        ' SchemaChanged. After this point, removals from Tables or Relations make the cached
        ' fields refresh.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than the
    ''' property value itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            ' Returns Nothing after the Client table has been removed from Tables.
            Return Me.tableClient
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema but not the rows into a new instance of this class.
        ' InitVars then points the copy's cached table and column fields at the objects the copy
        ' holds.
        Dim cln As dpThirdPartyBillersDataSet = CType(MyBase.Clone, dpThirdPartyBillersDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Re-reads the table by the name "Client", which the ClientDataTable constructor assigns. When
    ''' the table exists, InitVars also has it re-read its own column fields.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableClient = CType(MyBase.Tables("Client"), ClientDataTable)
        ' Tables("Client") yields Nothing when no table has that name, so this guard skips the
        ' column refresh instead of failing.
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are ignored here. Example: Tables.Remove on the Client table arrives with
        ' Action Remove, InitVars sets tableClient to Nothing, and the Client property then
        ' returns Nothing. A Client table added afterwards stays uncached until another removal or
        ' a Clone.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName and Namespace name the root element and XML namespace used when the set is
        ' written to or read from XML.
        Me.DataSetName = "dpThirdPartyBillersDataSet"
        Me.Namespace = "http://www.tempuri.org/dpThirdPartyBillers"
        ' The table is created and added only here, and InitClass is called only from the
        ' constructor, so a new set starts with exactly one table.
        Me.tableClient = New ClientDataTable()
        MyBase.Tables.Add(Me.tableClient)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events of ClientDataTable.
    ''' </summary>
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)

    ''' <summary>
    ''' Typed Client table. It fixes the eight columns, caches each one in a field, and makes NewRow
    ''' produce ClientRow objects.
    ''' </summary>
    <Serializable()> Public Class ClientDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column caches that ClientRow reads on every property access. InitClass sets them at
        ''' construction, and InitVars resets them after Clone.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnPreferredPaymentTypeGUID As DataColumn
        Private columnClientEntryTypeID As DataColumn
        Private columnNotes As DataColumn

        ''' <summary>
        ''' Each typed event is raised just after the matching base event, with the row already cast
        ''' to ClientRow.
        ''' </summary>
        Public Event ClientRowChanged As ClientRowChangeEventHandler
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        Public Event ClientRowDeleting As ClientRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The data set's InitVars looks the table up by this name, so a different name here
            ' would leave the set's cached table Nothing after a Clone.
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Same value as Rows.Count. Browsable(False) keeps it out of property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Example: with three rows, Item(2) returns the last one and Item(3) fails inside
        ''' Rows(index). The cast succeeds because NewRowFromBuilder makes every row of this table a
        ''' ClientRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the DataRowCollection directly, so For Each yields Object items that callers
        ''' cast to ClientRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' As in the data set's Clone, the copy's column fields are re-read by name so they
            ' refer to the copy's own columns.
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row should come from this table's NewClientRow and must not already belong to a
        ''' table. Rows.Add raises the Changing and Changed events with Action Add.
        ''' </summary>
        Public Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values enter ItemArray by position, so their order must match the column order built in
        ''' InitClass: index 0 is ClientGUID, 6 is ClientEntryTypeID and 7 is Notes. Reordering the
        ''' columns without reordering this array puts values in the wrong columns or fails their
        ''' type conversion.
        ''' </summary>
        Public Function AddClientRow(ByVal clientGUID As System.Guid, ByVal firstName As String, ByVal lastName As String, ByVal clientFirstLastName As String, ByVal clientLastFirstName As String, ByVal preferredPaymentTypeGUID As System.Guid, ByVal clientEntryTypeID As Integer, ByVal notes As String) As ClientRow
            Dim rowClientRow As ClientRow = CType(Me.NewRow, ClientRow)
            rowClientRow.ItemArray = New Object() {clientGUID, firstName, lastName, clientFirstLastName, clientLastFirstName, preferredPaymentTypeGUID, clientEntryTypeID, notes}
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function

        ''' <summary>
        ''' Returns a detached row with this table's schema. It joins the table only through
        ''' AddClientRow.
        ''' </summary>
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow, ClientRow)
        End Function

        ''' <summary>
        ''' The base NewRow calls this, which is why every row of the table is a ClientRow and the
        ''' casts in Item and the event overrides hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it builds typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection rather than marking it Deleted, so no
        ''' pending deletion is left for an adapter to send.
        ''' </summary>
        Public Sub RemoveClientRow(ByVal row As ClientRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The column properties return the cached fields, and each is Nothing if InitVars ran
        ''' while that column was missing.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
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

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property PreferredPaymentTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnPreferredPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property NotesColumn() As DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property

        ''' <summary>
        ''' Looks the columns up by the same names InitClass gives them. A mismatch leaves a field
        ''' Nothing, and every ClientRow member using that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnPreferredPaymentTypeGUID = MyBase.Columns("PreferredPaymentTypeGUID")
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnNotes = MyBase.Columns("Notes")
        End Sub

        ''' <summary>
        ''' Builds the columns in the order AddClientRow relies on. No column gets a key, a default,
        ''' or AllowDBNull set to False, so any value may be DBNull. MappingType.Element writes each
        ''' column as an XML element.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnClientLastFirstName = New DataColumn("ClientLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            Me.columnPreferredPaymentTypeGUID = New DataColumn("PreferredPaymentTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPreferredPaymentTypeGUID.Caption = "Preferred Payment Type GUID"
            MyBase.Columns.Add(Me.columnPreferredPaymentTypeGUID)
            Me.columnClientEntryTypeID = New DataColumn("ClientEntryTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientEntryTypeID.Caption = "Client Entry Type ID"
            MyBase.Columns.Add(Me.columnClientEntryTypeID)
            ' Notes gets no Caption, so its caption falls back to the column name.
            Me.columnNotes = New DataColumn("Notes", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so listeners on the standard RowChanged event see the
            ' change before typed listeners do.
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
    ''' Typed access to one Client row. Each property goes through the column cached in its table,
    ''' and the IsXNull and SetXNull pairs test for DBNull and store it.
    ''' </summary>
    Public Class ClientRow
        Inherits DataRow
        Private tableClient As ClientDataTable

        ''' <summary>
        ''' The constructor is Friend, so rows come only from the table via NewRowFromBuilder.
        ''' Caching the table saves a cast on every property access.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClient = CType(Me.Table, ClientDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A DBNull value fails the cast and is rethrown as StrongTypingException.
                    ' Since a Guid cannot hold a missing value, callers check IsClientGUIDNull
                    ' first.
                    Return CType(Me(Me.tableClient.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            ' DataRow.IsNull is the only way to detect a missing value without catching an
            ' exception, because every getter throws on DBNull.
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Assigning DBNull is the only way to clear this value, since the property setter
            ' accepts only a Guid.
            Me(Me.tableClient.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    ' With Option Strict Off, the cast of DBNull to String fails here as well, so
                    ' the getter throws rather than returning Nothing for a missing name.
                    Return CType(Me(Me.tableClient.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableClient.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableClient.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                Try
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

        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.ClientLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableClient.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredPaymentTypeGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClient.PreferredPaymentTypeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPreferredPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredPaymentTypeGUIDColumn)
        End Function

        Public Sub SetPreferredPaymentTypeGUIDNull()
            Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientEntryTypeID() As Integer
            Get
                Try
                    ' The Integer column behaves like the Guid columns: DBNull fails the cast, so
                    ' callers test IsClientEntryTypeIDNull first when the value may be absent.
                    Return CType(Me(Me.tableClient.ClientEntryTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.ClientEntryTypeIDColumn) = value
            End Set
        End Property

        Public Function IsClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientEntryTypeIDColumn)
        End Function

        Public Sub SetClientEntryTypeIDNull()
            Me(Me.tableClient.ClientEntryTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Notes() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.NotesColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Notes because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.NotesColumn) = value
            End Set
        End Property

        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableClient.NotesColumn)
        End Function

        Public Sub SetNotesNull()
            Me(Me.tableClient.NotesColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events. It holds the row cast to ClientRow and the
    ''' DataRowAction from the base event, both fixed at construction and only readable afterwards.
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
