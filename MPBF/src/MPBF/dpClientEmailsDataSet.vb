' Holds client name, e-mail address and flag rows in one typed table named Email, whose columns
' are built in code rather than read from a schema. The data set constructor builds that table
' through InitClass. InitVars re-binds the cached table and column fields by name after a clone or
' a table removal. EmailDataTable makes every row an EmailRow through NewRowFromBuilder, and each
' EmailRow reads and writes through the column fields its table caches. A DBNull read becomes a
' StrongTypingException, and the base row events are raised again as typed events that carry an
' EmailRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientEmails data provider: client e-mail addresses for the e-mail
''' export, with the last appointment date. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no
''' keys or relations.
''' </summary>
<Serializable()> _
Public Class dpClientEmailsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached typed reference to the table named Email in Tables. InitClass sets it and InitVars
    ''' refreshes it, and it becomes Nothing if no table of that name remains.
    ''' </summary>
    Private tableEmail As EmailDataTable

    ''' <summary>
    ''' The schema is built between BeginInit and EndInit, and the collection handlers are attached
    ''' only after InitClass, so adding the Email table there never reaches SchemaChanged.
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
    ''' Content visibility makes designer serialization write out the table's contents rather than
    ''' the property reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Email() As EmailDataTable
        Get
            ' Returns whatever InitVars or InitClass last stored, so after the Email table is
            ' removed this is Nothing.
            Return Me.tableEmail
        End Get
    End Property

    ''' <summary>
    ''' The base Clone copies the schema but not the rows into a new instance of this type. InitVars
    ''' then re-reads the table field by name, so Email on the clone returns the table that the
    ''' clone's Tables collection actually holds.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpClientEmailsDataSet = CType(MyBase.Clone, dpClientEmailsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The lookup goes by name and then casts, so a table named Email that is not an EmailDataTable
    ''' makes the CType throw. When no table has that name, the field becomes Nothing and column
    ''' re-binding is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableEmail = CType(MyBase.Tables("Email"), EmailDataTable)
        If (Not (Me.tableEmail) Is Nothing) Then
            Me.tableEmail.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals trigger re-binding, because an addition leaves the cached field pointing at a
    ''' table still in the set, while a removal may leave it pointing at one that is gone.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' DataSetName and Namespace become the root element name and XML namespace when the set is
        ' written to or read from XML.
        Me.DataSetName = "dpClientEmailsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientEmails"
        Me.tableEmail = New EmailDataTable()
        ' This is the table that InitVars later finds under the name Email, because its TableName
        ' was set in its own constructor.
        MyBase.Tables.Add(Me.tableEmail)
    End Sub

    ''' <summary>
    ''' Handlers of the typed row events receive the raising EmailDataTable as sender.
    ''' </summary>
    Public Delegate Sub EmailRowChangeEventHandler(ByVal sender As Object, ByVal e As EmailRowChangeEvent)

    ''' <summary>
    ''' Each column field here is filled twice over the table's life: first by InitClass when the
    ''' table is built, and again by InitVars, which looks the columns up by name after a clone.
    ''' </summary>
    <Serializable()> Public Class EmailDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnClientGUID As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnEmailAddress As DataColumn
        Private columnPrimaryEmail As DataColumn
        Private columnLastAppointmentDate As DataColumn
        Private columnMailingList As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Typed counterparts of the four base row events, each raised by an override below after
        ''' the base event has been raised.
        ''' </summary>
        Public Event EmailRowChanged As EmailRowChangeEventHandler
        Public Event EmailRowChanging As EmailRowChangeEventHandler
        Public Event EmailRowDeleted As EmailRowChangeEventHandler
        Public Event EmailRowDeleting As EmailRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass, and the data set's InitVars depends on this exact
            ' name.
            Me.TableName = "Email"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Rows.Count also counts rows marked deleted until AcceptChanges is called.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds for every row this table holds because NewRowFromBuilder creates them
        ''' all as EmailRow. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As EmailRow
            Get
                Return CType(Me.Rows(index), EmailRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the DataRow objects of Rows in order, and each one can be cast to EmailRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars re-binds the column fields by name to the columns the cloned table holds, so
        ''' the clone's rows and accessors use the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As EmailDataTable = CType(MyBase.Clone, EmailDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Takes a row from NewEmailRow. Rows.Add rejects a row that already belongs to this table
        ''' or to another one.
        ''' </summary>
        Public Sub AddEmailRow(ByVal row As EmailRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values go in by position, so their order must match the column order built in InitClass.
        ''' For example, AddEmailRow(g, "F", "L", addr, True, d, False, "C1", "P") puts "F" at index
        ''' 1, the FirstName column, and True at index 4, PrimaryEmail; reordering either side
        ''' silently swaps fields.
        ''' </summary>
        Public Function AddEmailRow(ByVal clientGUID As System.Guid, ByVal firstName As String, ByVal lastName As String, ByVal emailAddress As String, ByVal primaryEmail As Boolean, ByVal lastAppointmentDate As Date, ByVal mailingList As Boolean, ByVal friendlyClientID As String, ByVal preferredName As String) As EmailRow
            Dim rowEmailRow As EmailRow = CType(Me.NewRow, EmailRow)
            rowEmailRow.ItemArray = New Object() {clientGUID, firstName, lastName, emailAddress, primaryEmail, lastAppointmentDate, mailingList, friendlyClientID, preferredName}
            Me.Rows.Add(rowEmailRow)
            Return rowEmailRow
        End Function

        ''' <summary>
        ''' Returns a detached row whose columns all hold DBNull until set. It joins the table only
        ''' through AddEmailRow(row).
        ''' </summary>
        Public Function NewEmailRow() As EmailRow
            Return CType(Me.NewRow, EmailRow)
        End Function

        ''' <summary>
        ''' DataTable calls this for every row it creates, which is why every cast to EmailRow in
        ''' this file holds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New EmailRow(builder)
        End Function

        ''' <summary>
        ''' The base table uses this type when it builds row arrays, so those arrays hold EmailRow
        ''' elements.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(EmailRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out entirely instead of marking it deleted, so no pending
        ''' deletion is left for an adapter to send.
        ''' </summary>
        Public Sub RemoveEmailRow(ByVal row As EmailRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The column accessors expose the cached fields that EmailRow uses for every read, write
        ''' and null test.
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

        Public ReadOnly Property EmailAddressColumn() As DataColumn
            Get
                Return Me.columnEmailAddress
            End Get
        End Property

        Public ReadOnly Property PrimaryEmailColumn() As DataColumn
            Get
                Return Me.columnPrimaryEmail
            End Get
        End Property

        Public ReadOnly Property LastAppointmentDateColumn() As DataColumn
            Get
                Return Me.columnLastAppointmentDate
            End Get
        End Property

        Public ReadOnly Property MailingListColumn() As DataColumn
            Get
                Return Me.columnMailingList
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

        ''' <summary>
        ''' Each column is found by name, and a missing name leaves its field Nothing, so any
        ''' EmailRow accessor that uses that field then throws.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnEmailAddress = MyBase.Columns("EmailAddress")
            Me.columnPrimaryEmail = MyBase.Columns("PrimaryEmail")
            Me.columnLastAppointmentDate = MyBase.Columns("LastAppointmentDate")
            Me.columnMailingList = MyBase.Columns("MailingList")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        ''' <summary>
        ''' Every column gets no expression, element mapping in XML and default settings, so each
        ''' allows DBNull and starts as DBNull in a new row. Nothing here sets a primary key,
        ''' uniqueness or a required value.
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
            Me.columnEmailAddress = New DataColumn("EmailAddress", GetType(System.String), Nothing, MappingType.Element)
            Me.columnEmailAddress.Caption = "Email Address"
            MyBase.Columns.Add(Me.columnEmailAddress)
            Me.columnPrimaryEmail = New DataColumn("PrimaryEmail", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnPrimaryEmail.Caption = "Primary Email"
            MyBase.Columns.Add(Me.columnPrimaryEmail)
            Me.columnLastAppointmentDate = New DataColumn("LastAppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnLastAppointmentDate.Caption = "Last Appointment Date"
            MyBase.Columns.Add(Me.columnLastAppointmentDate)
            Me.columnMailingList = New DataColumn("MailingList", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnMailingList.Caption = "Mailing List"
            MyBase.Columns.Add(Me.columnMailingList)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        ''' <summary>
        ''' The base call runs first, so RowChanged subscribers are notified before EmailRowChanged
        ''' subscribers.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent EmailRowChanged(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is applied, so an exception thrown by a handler of either event
        ''' stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent EmailRowChanging(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' For deletions e.Action is Delete, and the row is already in the Deleted state.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent EmailRowDeleted(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked deleted, while its current values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent EmailRowDeleting(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties read and write through the column fields of its owning
    ''' EmailDataTable.
    ''' </summary>
    Public Class EmailRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table is captured once at construction, and every accessor below reaches its
        ''' columns through it.
        ''' </summary>
        Private tableEmail As EmailDataTable

        ''' <summary>
        ''' Friend so that rows come only from NewRowFromBuilder. The builder has already set
        ''' Me.Table, which is why this cast works.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableEmail = CType(Me.Table, EmailDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull value cannot become a Guid, so the InvalidCastException is thrown again as a
        ''' StrongTypingException with the original as its inner exception. Callers test
        ''' IsClientGUIDNull first.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableEmail.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableEmail.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, after which the getter throws until a value is assigned again.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableEmail.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Under Option Strict Off, a CType from DBNull to String also raises InvalidCastException,
        ''' so a null name throws here instead of returning Nothing.
        ''' </summary>
        Public Property FirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableEmail.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableEmail.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableEmail.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableEmail.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableEmail.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableEmail.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableEmail.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableEmail.LastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' No format or uniqueness check is made on the address, and any value written here is
        ''' stored unchanged.
        ''' </summary>
        Public Property EmailAddress() As String
            Get
                Try
                    Return CType(Me(Me.tableEmail.EmailAddressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value EmailAddress because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableEmail.EmailAddressColumn) = value
            End Set
        End Property

        Public Function IsEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableEmail.EmailAddressColumn)
        End Function

        Public Sub SetEmailAddressNull()
            Me(Me.tableEmail.EmailAddressColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull flag throws here instead of reading as False. IsPrimaryEmailNull tells the two
        ''' cases apart.
        ''' </summary>
        Public Property PrimaryEmail() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableEmail.PrimaryEmailColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PrimaryEmail because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableEmail.PrimaryEmailColumn) = value
            End Set
        End Property

        Public Function IsPrimaryEmailNull() As Boolean
            Return Me.IsNull(Me.tableEmail.PrimaryEmailColumn)
        End Function

        Public Sub SetPrimaryEmailNull()
            Me(Me.tableEmail.PrimaryEmailColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading a DBNull date throws, so callers check IsLastAppointmentDateNull before they
        ''' read.
        ''' </summary>
        Public Property LastAppointmentDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableEmail.LastAppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastAppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableEmail.LastAppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsLastAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableEmail.LastAppointmentDateColumn)
        End Function

        Public Sub SetLastAppointmentDateNull()
            Me(Me.tableEmail.LastAppointmentDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like PrimaryEmail, a DBNull flag throws instead of reading as False.
        ''' </summary>
        Public Property MailingList() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableEmail.MailingListColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MailingList because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableEmail.MailingListColumn) = value
            End Set
        End Property

        Public Function IsMailingListNull() As Boolean
            Return Me.IsNull(Me.tableEmail.MailingListColumn)
        End Function

        Public Sub SetMailingListNull()
            Me(Me.tableEmail.MailingListColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored as a string, separate from the Guid key in ClientGUID.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tableEmail.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableEmail.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableEmail.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull behaviour as the other string columns, so IsPreferredNameNull must be
        ''' checked before a fallback to FirstName can be chosen.
        ''' </summary>
        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tableEmail.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableEmail.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableEmail.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableEmail.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments that pair the affected row with the DataRowAction from the base event. Both
    ''' values are fixed at construction.
    ''' </summary>
    Public Class EmailRowChangeEvent
        Inherits EventArgs
        Private eventRow As EmailRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As EmailRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As EmailRow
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
