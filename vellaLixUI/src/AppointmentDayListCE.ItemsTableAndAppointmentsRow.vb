' Defines two parts of the AppointmentDayListCE typed dataset: the Items table and the typed
' AppointmentsRow. The Items table builds thirteen typed columns, makes ItemGUID its primary key
' and re-raises the base DataTable row events as typed events. AppointmentsRow exposes each
' Appointments column as a typed property. Items rows are created through NewItemsRow, which goes
' through NewRowFromBuilder, so each row in the table is an ItemsRow. AppointmentsRow caches its
' owning AppointmentsDataTable once in its constructor, and every property reads or writes through
' that table's column objects. GetTypedTableSchema describes the Items table for XML schema
' consumers and adds the dataset schema to the supplied set unless a matching copy is already
' there.
Imports System.Data.SqlServerCe
Imports System.Xml

Partial Public Class AppointmentDayListCE
    Inherits DataSet

    Partial Public Class ItemsDataTable
        Inherits TypedTableBase(Of ItemsRow)

        ''' <summary>
        ''' Column references filled by InitClass; they stay Nothing until it has run, so any member
        ''' that reads them depends on InitClass having been called first.
        ''' </summary>
        Private columnItemCode As DataColumn
        Private columnItemDescription As DataColumn
        Private columnItemLongDescription As DataColumn
        Private columnItemSellPrice As DataColumn
        Private columnGSTApplicable As DataColumn
        Private columnIsConsultationType As DataColumn
        Private columnIsSaleable As DataColumn
        Private columnSellPriceIncludesGST As DataColumn
        Private columnConsultationTypeColour As DataColumn
        Private columnDefaultConsultationDuration As DataColumn
        Private columnItemGUID As DataColumn
        Private columnAccountGUID As DataColumn
        Private columnGroupConsultation As DataColumn

        ''' <summary>
        ''' Typed counterparts of the base RowChanging, RowChanged, RowDeleting and RowDeleted
        ''' events; the four overrides below raise them after the base event and only when at least
        ''' one handler is attached.
        ''' </summary>
        Public Event ItemsRowChanging As ItemsRowChangeEventHandler
        Public Event ItemsRowChanged As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleting As ItemsRowChangeEventHandler
        Public Event ItemsRowDeleted As ItemsRowChangeEventHandler

        ''' <summary>
        ''' Creates every column, adds it to the table and then applies constraints and limits; the
        ''' order of the Columns.Add calls fixes each column's ordinal, so ItemCode is column 0 and
        ''' GroupConsultation is column 12.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitClass()
            ' Each column is built with no expression and MappingType.Element, so it holds stored
            ' data and is written to XML as a child element rather than as an attribute.
            Me.columnItemCode = New DataColumn("ItemCode", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemCode)
            Me.columnItemDescription = New DataColumn("ItemDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemDescription)
            Me.columnItemLongDescription = New DataColumn("ItemLongDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemLongDescription)
            ' Decimal avoids binary rounding on prices, so a stored 19.95 reads back as exactly
            ' 19.95.
            Me.columnItemSellPrice = New DataColumn("ItemSellPrice", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemSellPrice)
            Me.columnGSTApplicable = New DataColumn("GSTApplicable", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGSTApplicable)
            Me.columnIsConsultationType = New DataColumn("IsConsultationType", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsConsultationType)
            Me.columnIsSaleable = New DataColumn("IsSaleable", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsSaleable)
            Me.columnSellPriceIncludesGST = New DataColumn("SellPriceIncludesGST", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSellPriceIncludesGST)
            ' Both of these columns are plain Int32 values with no range limit set here, so any
            ' integer, including negative ones, is accepted.
            Me.columnConsultationTypeColour = New DataColumn("ConsultationTypeColour", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsultationTypeColour)
            Me.columnDefaultConsultationDuration = New DataColumn("DefaultConsultationDuration", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultConsultationDuration)
            ' Guid columns accept only Guid values; assigning a string or another type fails when
            ' the value is converted on assignment.
            Me.columnItemGUID = New DataColumn("ItemGUID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemGUID)
            Me.columnAccountGUID = New DataColumn("AccountGUID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountGUID)
            Me.columnGroupConsultation = New DataColumn("GroupConsultation", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupConsultation)
            ' The final True argument makes this unique constraint the table's primary key, so
            ' PrimaryKey becomes ItemGUID and Rows.Find can look a row up by its Guid; adding a
            ' second row with an existing ItemGUID throws ConstraintException.
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnItemGUID}, True))
            ' MaxLength is checked on assignment: a 51-character ItemCode or ItemDescription
            ' throws ArgumentException instead of being truncated.
            Me.columnItemCode.MaxLength = 50
            Me.columnItemDescription.MaxLength = 50
            ' Integer.MaxValue as the limit means ItemLongDescription is effectively unbounded in
            ' length.
            Me.columnItemLongDescription.MaxLength = 2147483647
            ' These columns reject DBNull, so a row added with IsConsultationType, IsSaleable,
            ' SellPriceIncludesGST, ItemGUID or GroupConsultation left null throws
            ' NoNullAllowedException; the other columns may stay null.
            Me.columnIsConsultationType.AllowDBNull = False
            Me.columnIsSaleable.AllowDBNull = False
            Me.columnSellPriceIncludesGST.AllowDBNull = False
            Me.columnItemGUID.AllowDBNull = False
            ' ItemGUID is already covered by the primary-key constraint above, so this line keeps
            ' the column flagged unique and adds no second rule.
            Me.columnItemGUID.Unique = True
            Me.columnGroupConsultation.AllowDBNull = False
        End Sub

        ''' <summary>
        ''' Returns a new, detached row that carries the table's schema; it becomes part of the
        ''' table only once it is added to Rows, and the non-null columns must be set before that
        ''' add.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function NewItemsRow() As ItemsRow
            ' The cast always succeeds because NewRow builds its row through the NewRowFromBuilder
            ' override below.
            Return CType(MyBase.NewRow, ItemsRow)
        End Function

        ''' <summary>
        ''' The DataTable calls this for every row it creates, both through NewRow and while loading
        ''' data, which is what makes each stored row an ItemsRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ItemsRow(builder)
        End Function

        ''' <summary>
        ''' Reports ItemsRow as the row type so that DataTable machinery creating row arrays uses
        ''' the typed class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ItemsRow)
        End Function

        ''' <summary>
        ''' Raised after a row has been added, changed or committed; e.Action tells which case
        ''' occurred.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so handlers of the untyped RowChanged event run before
            ' the typed ItemsRowChanged handlers.
            MyBase.OnRowChanged(e)
            ' ItemsRowChangedEvent is the backing delegate Visual Basic creates for the event;
            ' checking it skips building the event argument when nothing is listening.
            If (Not (Me.ItemsRowChangedEvent) Is Nothing) Then
                RaiseEvent ItemsRowChanged(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a change is applied; an exception thrown by a handler reaches the code
        ''' that made the change.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ItemsRowChangingEvent) Is Nothing) Then
                RaiseEvent ItemsRowChanging(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' By the time this runs, the row's state is Deleted, so handlers reading its current
        ''' column values get DeletedRowInaccessibleException; only Original versions remain
        ''' readable.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ItemsRowDeletedEvent) Is Nothing) Then
                RaiseEvent ItemsRowDeleted(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before a row is marked Deleted, while its current values can still be read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ItemsRowDeletingEvent) Is Nothing) Then
                RaiseEvent ItemsRowDeleting(Me, New ItemsRowChangeEvent(CType(e.Row, ItemsRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the table entirely rather than marking it Deleted, so
        ''' no pending deletion is left for a later save to pick up.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub RemoveItemsRow(ByVal row As ItemsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds the XML schema type that stands for this table: any number of XML Schema
        ''' elements, at least one diffgram element, and fixed namespace and tableTypeName
        ''' attributes. It also registers the dataset's schema in xs, skipping the add when an
        ''' identical copy is already present.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Schema.XmlSchemaSet) As Schema.XmlSchemaComplexType
            Dim type As Schema.XmlSchemaComplexType = New Schema.XmlSchemaComplexType
            Dim sequence As Schema.XmlSchemaSequence = New Schema.XmlSchemaSequence
            ' A fresh dataset instance is created only to read its Namespace and serializable
            ' schema.
            Dim ds As AppointmentDayListCE = New AppointmentDayListCE
            Dim any1 As Schema.XmlSchemaAny = New Schema.XmlSchemaAny
            ' The first wildcard admits inline schema content: MinOccurs 0 and MaxOccurs
            ' Decimal.MaxValue allow zero or more such elements, and Lax validates them only where
            ' a matching schema is known.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Schema.XmlSchemaAny = New Schema.XmlSchemaAny
            ' The second wildcard requires at least one element from the diffgram namespace, which
            ' carries the row data when the table is written as a diffgram.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Both attributes use fixed values, so a document giving a different namespace or
            ' tableTypeName fails validation against this type.
            Dim attribute1 As Schema.XmlSchemaAttribute = New Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Schema.XmlSchemaAttribute = New Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ItemsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The dataset schema is added to xs at the end unless a byte-for-byte match is found
            ' under the same target namespace.
            Dim dsSchema As Schema.XmlSchema = ds.GetSchemaSerializable
            ' When xs has nothing for this namespace, the comparison is skipped and the schema is
            ' added straight away.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As IO.MemoryStream = New IO.MemoryStream
                Dim s2 As IO.MemoryStream = New IO.MemoryStream
                Try
                    Dim currentSchema As Schema.XmlSchema = Nothing
                    ' s1 holds the serialized dataset schema once; each candidate is serialized
                    ' into s2 and compared against it.
                    dsSchema.Write(s1)
                    ' xs.Schemas(namespace) returns every schema registered under that target
                    ' namespace, so several candidates may be checked.
                    Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        currentSchema = CType(schemas.Current, Schema.XmlSchema)
                        ' s2 is reused for each candidate, so it is emptied before the next schema
                        ' is written into it.
                        s2.SetLength(0)
                        currentSchema.Write(s2)
                        ' Lengths are compared first as a cheap filter: for example, s1 of 2048
                        ' bytes against s2 of 2040 bytes is skipped without reading any bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Both streams advance one byte per test while the bytes agree; the
                            ' loop body is empty because all the work happens in the condition.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' If s1's position has reached its length, the candidate is treated as
                            ' already present, and the type is returned without adding dsSchema
                            ' again.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' The Finally block closes both memory streams on every exit path, including
                    ' the early Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no candidate compared equal.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AppointmentsRow
        Inherits DataRow

        ''' <summary>
        ''' Cached in the constructor so each property reaches its column object without looking up
        ''' or casting Table again.
        ''' </summary>
        Private tableAppointments As AppointmentsDataTable

        ''' <summary>
        ''' DataRowBuilder is supplied by the table while it creates the row, so Me.Table is already
        ''' set to the owning AppointmentsDataTable when the cast runs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)

        End Sub

        ''' <summary>
        ''' Pattern shared by the plain properties: the getter casts the stored object straight to
        ''' the property type, so a DBNull cell raises a bare InvalidCastException. The setter
        ''' writes through the row indexer, which runs the table's change events and column
        ''' validation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentCreated() As Date
            Get
                Return CType(Me(Me.tableAppointments.AppointmentCreatedColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentCreatedColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentCreatedBy() As Integer
            Get
                ' CType to Integer accepts any stored value that converts to Integer; the setter
                ' stores the Integer as given.
                Return CType(Me(Me.tableAppointments.AppointmentCreatedByColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.AppointmentCreatedByColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReminderSent() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.ReminderSentColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.ReminderSentColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ClientHasArrived() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.ClientHasArrivedColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.ClientHasArrivedColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the plain properties, this getter turns the InvalidCastException from a DBNull
        ''' cell into a StrongTypingException naming the column and table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentNotes() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentNotesColumn), String)
                Catch e As InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception, so the
                    ' failed cast remains visible to callers that catch StrongTypingException.
                    Throw New StrongTypingException("The value for column 'AppointmentNotes' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.AppointmentNotesColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentConfirmationLetter() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentConfirmationLetterColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentConfirmationLetterColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentPhoneReminder() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentPhoneReminderColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentPhoneReminderColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentPhoneReminderSent() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentPhoneReminderSentColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentPhoneReminderSentColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentEmailReminder() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentEmailReminderColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentEmailReminderColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentEmailReminderSent() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentEmailReminderSentColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentEmailReminderSentColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentSMSReminderSent() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentSMSReminderSentColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentSMSReminderSentColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The start time, end time and appointment date are stored as three independent Date
        ''' columns; nothing in this row keeps them consistent with one another.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentStartTime() As Date
            Get
                Return CType(Me(Me.tableAppointments.AppointmentStartTimeColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentStartTimeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentDate() As Date
            Get
                Return CType(Me(Me.tableAppointments.AppointmentDateColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentDateColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentSMSReminder() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentSMSReminderColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentSMSReminderColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentEndTime() As Date
            Get
                Return CType(Me(Me.tableAppointments.AppointmentEndTimeColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentEndTimeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property PractitionerID() As Integer
            Get
                Return CType(Me(Me.tableAppointments.PractitionerIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.PractitionerIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Text read from this column is returned as stored; a DBNull cell surfaces as
        ''' StrongTypingException rather than an empty string.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property RecurrenceInfo() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.RecurrenceInfoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'RecurrenceInfo' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.RecurrenceInfoColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReminderInfo() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.ReminderInfoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ReminderInfo' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.ReminderInfoColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull cell cannot convert to a Date value type, so the catch reports it as
        ''' StrongTypingException; the message text is split with an ampersand only to wrap the
        ''' line.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentConfirmationLetterDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentConfirmationLetterDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AppointmentConfirmationLetterDate' in table 'Appointments' is DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAppointments.AppointmentConfirmationLetterDateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A plain Boolean read: it has no catch, so a DBNull cell raises InvalidCastException
        ''' directly.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentConfirmationLetterSent() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentConfirmationLetterSentColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentConfirmationLetterSentColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AllDay() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AllDayColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AllDayColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property StatusID() As Integer
            Get
                Return CType(Me(Me.tableAppointments.StatusIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.StatusIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property LabelID() As Integer
            Get
                Return CType(Me(Me.tableAppointments.LabelIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.LabelIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeID() As Integer
            Get
                Return CType(Me(Me.tableAppointments.TypeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.TypeIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentCancelled() As Boolean
            Get
                Return CType(Me(Me.tableAppointments.AppointmentCancelledColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAppointments.AppointmentCancelledColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentTypeID() As Integer
            Get
                Return CType(Me(Me.tableAppointments.AppointmentTypeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAppointments.AppointmentTypeIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Guid getters unbox the stored object; a DBNull cell in this column raises
        ''' InvalidCastException because there is no catch here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableAppointments.AppointmentGUIDColumn), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableAppointments.AppointmentGUIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ClientGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableAppointments.ClientGUIDColumn), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableAppointments.ClientGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull cell in this Guid column is reported as StrongTypingException rather than as
        ''' Guid.Empty, so callers must handle the exception to treat a missing value as absent.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentReferralGUID() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentReferralGUIDColumn), Global.System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AppointmentReferralGUID' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableAppointments.AppointmentReferralGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Text held against the appointment; reading a DBNull cell raises StrongTypingException,
        ''' and the setter stores the string as given, with no length check in this class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property OutlookEntryID() As String
            Get
                Try
                    Return CType(Me(Me.tableAppointments.OutlookEntryIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'OutlookEntryID' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAppointments.OutlookEntryIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same wrapped-Guid pattern: the getter converts the InvalidCastException from a DBNull
        ''' cell into StrongTypingException naming CancellationReasonGUID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property CancellationReasonGUID() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.CancellationReasonGUIDColumn), Global.System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CancellationReasonGUID' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableAppointments.CancellationReasonGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Last wrapped-Guid property: a DBNull cell raises StrongTypingException, and any Guid
        ''' passed to the setter is stored through the row indexer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property AppointmentItemGUID() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAppointments.AppointmentItemGUIDColumn), Global.System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AppointmentItemGUID' in table 'Appointments' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableAppointments.AppointmentItemGUIDColumn) = value
            End Set
        End Property

    End Class


End Class
