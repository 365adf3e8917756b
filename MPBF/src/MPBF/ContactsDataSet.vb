' A typed ADO.NET DataSet with one Contacts table of thirteen columns: a Guid primary key; contact
' date and time; message text; SMS message ID, session ID and integer result; a document location;
' an elapsed-time string; a reminder appointment date; and a client Guid, a contact type ID and a
' letter ID. The outer DataSet creates or rebinds the table. The table class defines the columns
' and key and re-raises the base row events as typed events. The row class exposes each column as
' a property with matching Is…Null and Set…Null members. Each new row gets a fresh Guid in its
' constructor, and the cached column fields must be looked up again by name after a clone or
' deserialization.
Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class ContactsDataSet
    Inherits DataSet
    ''' <summary>
    ''' The Contacts property returns this field directly, so it must be rebound whenever the Tables
    ''' collection is rebuilt or the table is removed.
    ''' </summary>
    Private tableContacts As ContactsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Contacts() As ContactsDataTable
        Get
            Return Me.tableContacts
        End Get
    End Property

    ''' <summary>
    ''' The table is built between BeginInit and EndInit. The CollectionChanged handlers are
    ''' attached afterwards and only react to removals, keeping the cached field in step with the
    ''' Tables collection.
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
    ''' Deserialization path. The third base argument is False, so the base does not build the
    ''' schema itself. With binary format the tables already exist, and InitVars(False) only rebinds
    ''' the DataSet's field, because the table's deserialization constructor binds its own columns.
    ''' Otherwise InitClass creates an empty schema and GetSerializationData reads the serialized
    ''' content into it.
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

    ''' <summary>
    ''' The base DataSet calls this when it needs the derived schema built; it follows the same
    ''' BeginInit, InitClass, EndInit order as the public constructor.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the schema but leaves the new instance's cached fields unbound, so
    ''' InitVars rereads the table and all thirteen column fields by name before the clone is
    ''' returned.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ContactsDataSet = CType(MyBase.Clone, ContactsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' False for tables and for relations keeps the designer from persisting collections that
    ''' InitClass recreates in every constructor.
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
    ''' Looks up the table named "Contacts". If it is missing the field is Nothing and column
    ''' binding is skipped. initTable True also rebinds the table's thirteen column fields.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableContacts = CType(MyBase.Tables("Contacts"), ContactsDataTable)
        If (initTable = True) AndAlso (Not (Me.tableContacts) Is Nothing) Then
            Me.tableContacts.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Adds are ignored. After any table or relation removal InitVars runs, so the Contacts
    ''' property returns Nothing once that table has been removed.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSet name and XML namespace, then creates the table and adds it as the only
    ''' member of Tables.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ContactsDataSet"
        Me.Namespace = "http://www.tempuri.org/Contacts"
        Me.tableContacts = New ContactsDataTable()
        MyBase.Tables.Add(Me.tableContacts)
    End Sub
    Public Delegate Sub ContactsRowChangeEventHandler(ByVal sender As Object, ByVal e As ContactsRowChangeEvent)

    ''' <summary>
    ''' The column fields below are set either by InitClass, which creates the columns, or by
    ''' InitVars, which finds existing columns by name; every row property reads through them.
    ''' </summary>
    <Serializable()> Public Class ContactsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        Private columnContactGUID As DataColumn
        Private columnContactDate As DataColumn
        Private columnContactTime As DataColumn
        Private columnMessageDetail As DataColumn
        Private columnSMSMsgID As DataColumn
        Private columnSMSSessionID As DataColumn
        Private columnSMSResult As DataColumn
        Private columnDocumentLocation As DataColumn
        Private columnTimeElapsed As DataColumn
        Private columnReminderAppointmentDate As DataColumn
        Private columnClientGUID As DataColumn
        Private columnContactTypeID As DataColumn
        Private columnLetterID As DataColumn

        Public Event ContactsRowChanged As ContactsRowChangeEventHandler
        Public Event ContactsRowChanging As ContactsRowChangeEventHandler
        Public Event ContactsRowDeleted As ContactsRowChangeEventHandler
        Public Event ContactsRowDeleting As ContactsRowChangeEventHandler

        ''' <summary>
        ''' TableName is assigned before the columns are created, which fixes the name that the
        ''' DataSet's InitVars later looks the table up by.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Contacts"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base restores the columns from serialized data; InitVars then points the cached
        ''' fields at them.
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

        ''' <summary>
        ''' Casts the row at a zero-based position; an index at or beyond Count throws from the Rows
        ''' collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ContactsRow
            Get
                Return CType(Me.Rows(index), ContactsRow)
            End Get
        End Property

        Public ReadOnly Property ContactGUIDColumn() As DataColumn
            Get
                Return Me.columnContactGUID
            End Get
        End Property

        Public ReadOnly Property ContactDateColumn() As DataColumn
            Get
                Return Me.columnContactDate
            End Get
        End Property

        Public ReadOnly Property ContactTimeColumn() As DataColumn
            Get
                Return Me.columnContactTime
            End Get
        End Property

        Public ReadOnly Property MessageDetailColumn() As DataColumn
            Get
                Return Me.columnMessageDetail
            End Get
        End Property

        Public ReadOnly Property SMSMsgIDColumn() As DataColumn
            Get
                Return Me.columnSMSMsgID
            End Get
        End Property

        Public ReadOnly Property SMSSessionIDColumn() As DataColumn
            Get
                Return Me.columnSMSSessionID
            End Get
        End Property

        Public ReadOnly Property SMSResultColumn() As DataColumn
            Get
                Return Me.columnSMSResult
            End Get
        End Property

        Public ReadOnly Property DocumentLocationColumn() As DataColumn
            Get
                Return Me.columnDocumentLocation
            End Get
        End Property

        Public ReadOnly Property TimeElapsedColumn() As DataColumn
            Get
                Return Me.columnTimeElapsed
            End Get
        End Property

        Public ReadOnly Property ReminderAppointmentDateColumn() As DataColumn
            Get
                Return Me.columnReminderAppointmentDate
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ContactTypeIDColumn() As DataColumn
            Get
                Return Me.columnContactTypeID
            End Get
        End Property

        Public ReadOnly Property LetterIDColumn() As DataColumn
            Get
                Return Me.columnLetterID
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone produces a new table with the same columns but unbound fields, so
        ''' InitVars rebinds them before the copy is returned.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ContactsDataTable = CType(MyBase.Clone, ContactsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Overloads Sub AddContactsRow(ByVal row As ContactsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Find searches the primary key, which is the single ContactGUID column, so exactly one
        ''' key value is passed. It returns Nothing when no row has that Guid.
        ''' </summary>
        Public Function FindByContactGUID(ByVal contactGUID As System.Guid) As ContactsRow
            Return CType(Me.Rows.Find(New Object() {contactGUID}), ContactsRow)
        End Function

        ''' <summary>
        ''' The row comes from NewRowFromBuilder, already carrying a new random ContactGUID, but it
        ''' is detached until AddContactsRow adds it.
        ''' </summary>
        Public Function NewContactsRow() As ContactsRow
            Return CType(Me.NewRow, ContactsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection; it does not mark it as Deleted for a
        ''' later update.
        ''' </summary>
        Public Sub RemoveContactsRow(ByVal row As ContactsRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ContactsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ContactsRow)
        End Function

        ''' <summary>
        ''' Columns are found by name, so renaming a column in InitClass without renaming it here
        ''' leaves that field Nothing, and the matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnContactGUID = MyBase.Columns("ContactGUID")
            Me.columnContactDate = MyBase.Columns("ContactDate")
            Me.columnContactTime = MyBase.Columns("ContactTime")
            Me.columnMessageDetail = MyBase.Columns("MessageDetail")
            Me.columnSMSMsgID = MyBase.Columns("SMSMsgID")
            Me.columnSMSSessionID = MyBase.Columns("SMSSessionID")
            Me.columnSMSResult = MyBase.Columns("SMSResult")
            Me.columnDocumentLocation = MyBase.Columns("DocumentLocation")
            Me.columnTimeElapsed = MyBase.Columns("TimeElapsed")
            Me.columnReminderAppointmentDate = MyBase.Columns("ReminderAppointmentDate")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnContactTypeID = MyBase.Columns("ContactTypeID")
            Me.columnLetterID = MyBase.Columns("LetterID")
        End Sub

        Private Sub InitClass()
            ' The key column forbids DBNull and defaults to Guid.Empty. The row constructor
            ' overwrites that default with a new Guid, so added rows do not all share the empty
            ' Guid as their key.
            Me.columnContactGUID = New DataColumn("ContactGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnContactGUID.AllowDBNull = False
            Me.columnContactGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnContactGUID)
            Me.columnContactDate = New DataColumn("ContactDate", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnContactDate)
            Me.columnContactTime = New DataColumn("ContactTime", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnContactTime)
            Me.columnMessageDetail = New DataColumn("MessageDetail", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnMessageDetail)
            Me.columnSMSMsgID = New DataColumn("SMSMsgID", GetType(System.String), Nothing, MappingType.Element)
            ' The SMS message and session IDs are limited to 50 characters; assigning a longer
            ' string throws rather than truncating.
            Me.columnSMSMsgID.MaxLength = 50
            MyBase.Columns.Add(Me.columnSMSMsgID)
            Me.columnSMSSessionID = New DataColumn("SMSSessionID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSMSSessionID.MaxLength = 50
            MyBase.Columns.Add(Me.columnSMSSessionID)
            ' The SMS result is a nullable integer with no default, so a new row reads as DBNull
            ' until it is set.
            Me.columnSMSResult = New DataColumn("SMSResult", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSMSResult)
            Me.columnDocumentLocation = New DataColumn("DocumentLocation", GetType(System.String), Nothing, MappingType.Element)
            ' Document locations may be up to 200 characters, and the elapsed time is stored as a
            ' string of at most 20 characters rather than as a numeric or time type.
            Me.columnDocumentLocation.MaxLength = 200
            MyBase.Columns.Add(Me.columnDocumentLocation)
            Me.columnTimeElapsed = New DataColumn("TimeElapsed", GetType(System.String), Nothing, MappingType.Element)
            Me.columnTimeElapsed.MaxLength = 20
            MyBase.Columns.Add(Me.columnTimeElapsed)
            Me.columnReminderAppointmentDate = New DataColumn("ReminderAppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnReminderAppointmentDate)
            ' ClientGUID defaults to Guid.Empty and still allows DBNull. A new row therefore reads
            ' Guid.Empty rather than throwing, unless SetClientGUIDNull has been called.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            ' ContactTypeID and LetterID are plain nullable integers; this DataSet defines no
            ' relation or constraint on them, so any value is accepted.
            Me.columnContactTypeID = New DataColumn("ContactTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnContactTypeID)
            Me.columnLetterID = New DataColumn("LetterID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnLetterID)
            ' A single-column primary key on ContactGUID enforces unique, non-null keys and
            ' enables FindByContactGUID.
            Me.PrimaryKey = New DataColumn() {Me.columnContactGUID}
        End Sub

        ''' <summary>
        ''' The base event fires first, then the typed ContactsRowChanged event with the same row
        ''' cast to ContactsRow and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ContactsRowChanged(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before a change is committed. Because the base handler runs first, untyped
        ''' subscribers are notified ahead of typed ones.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ContactsRowChanging(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised after a row is deleted; the row passed along is the deleted ContactsRow.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ContactsRowDeleted(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before deletion, with the row still readable through the typed event arguments.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ContactsRowDeleting(Me, New ContactsRowChangeEvent(CType(e.Row, ContactsRow), e.Action))
        End Sub
    End Class

    Public Class ContactsRow
        Inherits DataRow
        ''' <summary>
        ''' Owning table cached once at construction, so each property can use the table's column
        ''' fields directly.
        ''' </summary>
        Private tableContacts As ContactsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableContacts = CType(Me.Table, ContactsDataTable)
            ' Each row gets a new random Guid as soon as it is built, which replaces the column's
            ' Guid.Empty default. Setting ContactGUID afterwards, for example to match an existing
            ' record, replaces this value.
            Me.ContactGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' No DBNull guard is needed because the key column disallows nulls and each row is given a
        ''' Guid on creation.
        ''' </summary>
        Public Property ContactGUID() As System.Guid
            Get
                Return CType(Me(Me.tableContacts.ContactGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableContacts.ContactGUIDColumn) = value
            End Set
        End Property

        Public Function IsContactGUIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactGUIDColumn)
        End Function

        Public Sub SetContactGUIDNull()
            Me(Me.tableContacts.ContactGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading an unset date casts DBNull to Date, which throws InvalidCastException; it is
        ''' rethrown as StrongTypingException. Check IsContactDateNull first.
        ''' </summary>
        Public Property ContactDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableContacts.ContactDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableContacts.ContactDateColumn) = value
            End Set
        End Property

        Public Function IsContactDateNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactDateColumn)
        End Function

        Public Sub SetContactDateNull()
            Me(Me.tableContacts.ContactDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The time is held in a full DateTime column separate from ContactDate, so both properties
        ''' carry a date part.
        ''' </summary>
        Public Property ContactTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableContacts.ContactTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableContacts.ContactTimeColumn) = value
            End Set
        End Property

        Public Function IsContactTimeNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactTimeColumn)
        End Function

        Public Sub SetContactTimeNull()
            Me(Me.tableContacts.ContactTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' MessageDetail has no MaxLength, unlike the other string columns in this table.
        ''' </summary>
        Public Property MessageDetail() As String
            Get
                Try
                    Return CType(Me(Me.tableContacts.MessageDetailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MessageDetail because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableContacts.MessageDetailColumn) = value
            End Set
        End Property

        Public Function IsMessageDetailNull() As Boolean
            Return Me.IsNull(Me.tableContacts.MessageDetailColumn)
        End Function

        Public Sub SetMessageDetailNull()
            Me(Me.tableContacts.MessageDetailColumn) = System.Convert.DBNull
        End Sub

        Public Property SMSMsgID() As String
            Get
                Try
                    Return CType(Me(Me.tableContacts.SMSMsgIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SMSMsgID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableContacts.SMSMsgIDColumn) = value
            End Set
        End Property

        Public Function IsSMSMsgIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.SMSMsgIDColumn)
        End Function

        Public Sub SetSMSMsgIDNull()
            Me(Me.tableContacts.SMSMsgIDColumn) = System.Convert.DBNull
        End Sub

        Public Property SMSSessionID() As String
            Get
                Try
                    Return CType(Me(Me.tableContacts.SMSSessionIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SMSSessionID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableContacts.SMSSessionIDColumn) = value
            End Set
        End Property

        Public Function IsSMSSessionIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.SMSSessionIDColumn)
        End Function

        Public Sub SetSMSSessionIDNull()
            Me(Me.tableContacts.SMSSessionIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Unboxing DBNull to Integer fails the cast, so an unset result surfaces as
        ''' StrongTypingException rather than as 0.
        ''' </summary>
        Public Property SMSResult() As Integer
            Get
                Try
                    Return CType(Me(Me.tableContacts.SMSResultColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SMSResult because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableContacts.SMSResultColumn) = value
            End Set
        End Property

        Public Function IsSMSResultNull() As Boolean
            Return Me.IsNull(Me.tableContacts.SMSResultColumn)
        End Function

        Public Sub SetSMSResultNull()
            Me(Me.tableContacts.SMSResultColumn) = System.Convert.DBNull
        End Sub

        Public Property DocumentLocation() As String
            Get
                Try
                    Return CType(Me(Me.tableContacts.DocumentLocationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DocumentLocation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableContacts.DocumentLocationColumn) = value
            End Set
        End Property

        Public Function IsDocumentLocationNull() As Boolean
            Return Me.IsNull(Me.tableContacts.DocumentLocationColumn)
        End Function

        Public Sub SetDocumentLocationNull()
            Me(Me.tableContacts.DocumentLocationColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' TimeElapsed is free text up to 20 characters; nothing here parses or checks its format.
        ''' </summary>
        Public Property TimeElapsed() As String
            Get
                Try
                    Return CType(Me(Me.tableContacts.TimeElapsedColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TimeElapsed because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableContacts.TimeElapsedColumn) = value
            End Set
        End Property

        Public Function IsTimeElapsedNull() As Boolean
            Return Me.IsNull(Me.tableContacts.TimeElapsedColumn)
        End Function

        Public Sub SetTimeElapsedNull()
            Me(Me.tableContacts.TimeElapsedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like the other dates, this getter throws StrongTypingException when the value is DBNull,
        ''' so test IsReminderAppointmentDateNull before reading it.
        ''' </summary>
        Public Property ReminderAppointmentDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableContacts.ReminderAppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReminderAppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableContacts.ReminderAppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsReminderAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ReminderAppointmentDateColumn)
        End Function

        Public Sub SetReminderAppointmentDateNull()
            Me(Me.tableContacts.ReminderAppointmentDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A new row returns Guid.Empty from the column default. Only after SetClientGUIDNull, or a
        ''' load that stores DBNull, does this getter throw StrongTypingException.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableContacts.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableContacts.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableContacts.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' An unset contact type ID throws StrongTypingException on read instead of returning 0;
        ''' IsContactTypeIDNull tells the cases apart.
        ''' </summary>
        Public Property ContactTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableContacts.ContactTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableContacts.ContactTypeIDColumn) = value
            End Set
        End Property

        Public Function IsContactTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactTypeIDColumn)
        End Function

        Public Sub SetContactTypeIDNull()
            Me(Me.tableContacts.ContactTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same null handling as the other integer columns: check IsLetterIDNull first, because an
        ''' unset value throws rather than reading as 0.
        ''' </summary>
        Public Property LetterID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableContacts.LetterIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LetterID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableContacts.LetterIDColumn) = value
            End Set
        End Property

        Public Function IsLetterIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.LetterIDColumn)
        End Function

        Public Sub SetLetterIDNull()
            Me(Me.tableContacts.LetterIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Wraps the typed row and the DataRowAction from the base DataRowChangeEventArgs, so handlers
    ''' receive a ContactsRow without casting.
    ''' </summary>
    Public Class ContactsRowChangeEvent
        Inherits EventArgs
        Private eventRow As ContactsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ContactsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ContactsRow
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
