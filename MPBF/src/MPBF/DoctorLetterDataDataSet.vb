' Defines a typed DataSet that holds one Appointments table with eighteen columns describing an
' appointment, its practitioner and its location. It also defines the typed row, event-args and
' delegate types that go with that table. The dataset constructor builds the table through
' InitClass, and the table's own InitClass creates the columns; both attach string metadata to
' ExtendedProperties. Typed accessors never look columns up by name; they read cached DataColumn
' fields. So after any step that rebuilds or replaces the schema (clone, XML read,
' deserialization, removing a table), InitVars must run to rebind those fields by name.
' Serialization either rebuilds from an embedded schema or reads data into the existing one,
' depending on the schema serialization mode found in the input.
#Region " Imports "

Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL

#End Region

Namespace MPBF

#Region " DoctorLetterDataDataSet "

    ''' <summary>
    ''' Typed dataset whose only typed handle is the tableAppointments field. That field has to
    ''' refer to the same object stored under "Appointments" in Tables, or the typed Appointments
    ''' property and the untyped Tables("Appointments") lookup will disagree.
    ''' </summary>
    <Serializable()> _
    Public Class DoctorLetterDataDataSet
        Inherits DataSet

        ''' <summary>
        ''' Cached reference to the table named "Appointments". InitClassBase sets it, and InitVars
        ''' re-reads it from Tables. It becomes Nothing whenever Tables holds no table by that name,
        ''' for example after that table has been removed.
        ''' </summary>
        Private tableAppointments As AppointmentsDataTable
        ''' <summary>
        ''' Starts as IncludeSchema, so unless a caller changes it, serialized output of this
        ''' dataset carries its full schema alongside the data.
        ''' </summary>
        Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

        ''' <summary>
        ''' Returns the cached field rather than searching Tables on each call, so it reflects the
        ''' last InitVars run. Content visibility makes designer serialization walk into the table's
        ''' contents instead of treating the table as one value.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Appointments() As AppointmentsDataTable
            Get
                Return Me.tableAppointments
            End Get
        End Property

        ''' <summary>
        ''' BeginInit and EndInit bracket the schema build in InitClass. The change handlers are
        ''' attached only afterwards, so adding the Appointments table during construction never
        ''' reaches SchemaChanged. Once construction ends, removing any table or relation makes
        ''' InitVars rebind the cached table reference.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.BeginInit()
            Me.InitClass()
            Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            ' The same handler serves both collections; SchemaChanged ignores every action except
            ' Remove, so adding tables or relations later leaves the cached field unchanged.
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Plain get and set over _schemaSerializationMode; the base DataSet reads this override
        ''' when it serializes, to decide whether the schema travels with the data.
        ''' </summary>
        Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
            Get
                Return Me._schemaSerializationMode
            End Get
            Set(ByVal value As SchemaSerializationMode)
                Me._schemaSerializationMode = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base member only to attach the Hidden designer attribute. It returns the
        ''' very same base collection, so code holding a plain DataSet reference sees identical
        ''' tables.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public Shadows ReadOnly Property Tables() As DataTableCollection
            Get
                Return MyBase.Tables
            End Get
        End Property

        ''' <summary>
        ''' Same pattern as Tables: the base relation collection, hidden from designer
        ''' serialization.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public Shadows ReadOnly Property Relations() As DataRelationCollection
            Get
                Return MyBase.Relations
            End Get
        End Property

        ''' <summary>
        ''' Passes straight through to the base property. DefaultValue(True) tells designers that
        ''' True needs no serialized code, so only an explicit False would be written out.
        ''' </summary>
        <DefaultValue(True)> _
        Public Shadows Property EnforceConstraints() As Boolean
            Get
                Return MyBase.EnforceConstraints
            End Get
            Set(ByVal value As Boolean)
                MyBase.EnforceConstraints = value
            End Set
        End Property

        ''' <summary>
        ''' Override through which the base DataSet lets a derived dataset rebuild itself. It runs
        ''' InitClassBase only, so the result has its name, namespace and Appointments table, but
        ''' none of the dataset-level ExtendedProperties that InitClass adds.
        ''' </summary>
        Protected Overrides Sub InitializeDerivedDataSet()
            Me.BeginInit()
            Me.InitClassBase()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Base Clone copies the schema without the rows. InitVars then re-reads "Appointments"
        ''' from the clone's own Tables, so the clone's typed property and its table's column fields
        ''' point at the clone's objects rather than at a stale reference.
        ''' </summary>
        Public Overrides Function Clone() As DataSet
            Dim cln As DoctorLetterDataDataSet = CType(MyBase.Clone(), DoctorLetterDataDataSet)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning False here, in ShouldSerializeRelations and in the private
        ''' ShouldSerializeAppointments (which the component model finds by its name pattern) keeps
        ''' those members out of designer-generated code; the schema is rebuilt by the constructor's
        ''' InitClass instead.
        ''' </summary>
        Protected Overrides Function ShouldSerializeTables() As Boolean
            Return False
        End Function

        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Private but not unused: the ShouldSerialize plus property-name convention is discovered
        ''' by reflection for the Appointments property.
        ''' </summary>
        Private Function ShouldSerializeAppointments() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Reads this dataset from XML produced by XML serialization of a DataSet. With an embedded
        ''' schema it discards the current schema and rebuilds the typed table from the incoming
        ''' one; without it, it reads the data into the schema already built by the constructor.
        ''' Both branches end with InitVars because the cached column and table fields may no longer
        ''' match what Tables now holds.
        ''' </summary>
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
            ' The mode comes from the incoming XML itself, not from this instance's
            ' SchemaSerializationMode property.
            If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
                ' Reset clears the tables, relations and rows created by the constructor, so
                ' nothing of the old schema survives into the rebuilt one.
                Me.Reset()
                ' A plain DataSet is used as a staging area, so the incoming schema and data are
                ' parsed without any typed constraints before being moved across.
                Dim ds As New DataSet()
                ds.ReadXml(reader)
                ' If the XML carries no Appointments table, no typed table is added, and InitVars
                ' later leaves tableAppointments as Nothing; any other tables still arrive untyped
                ' through the Merge below.
                If (Not ds.Tables("Appointments") Is Nothing) Then
                    ' The AppointmentsDataTable copy constructor copies only table-level settings
                    ' and no columns or rows; the Merge below supplies those.
                    Me.Tables.Add(New AppointmentsDataTable(ds.Tables("Appointments")))
                End If
                ' Dataset-level settings are copied before the Merge, so the rows are merged under
                ' the incoming case sensitivity, locale and constraint setting rather than the
                ' defaults left by Reset.
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' With preserveChanges False and MissingSchemaAction.Add, every column and table
                ' in the staging set that is missing here is created, and the rows are copied in.
                ' As a result the typed table ends up with exactly the columns the XML described.
                Me.Merge(ds, False, MissingSchemaAction.Add)
                ' Needed after the Merge because the columns only exist now. A column absent from
                ' the XML leaves its cached field Nothing, and the matching row property then
                ' fails when used.
                Me.InitVars()
            Else
                ' The dataset-level ExtendedProperties that InitClass added are removed before
                ' reading, so after this branch they hold only what the read itself supplies.
                Me.ExtendedProperties.Clear()
                ' Data is read into the existing typed schema built by the constructor; InitVars
                ' afterwards is cheap, because the columns are normally the same objects.
                Me.ReadXml(reader)
                Me.InitVars()
            End If
        End Sub

        ''' <summary>
        ''' Produces this dataset's schema as an XmlSchema object. WriteXmlSchema writes the XSD
        ''' text into an in-memory stream. The stream is rewound, then parsed back with
        ''' XmlSchema.Read. A Nothing encoding makes the writer use its UTF-8 default, and a Nothing
        ''' validation handler means schema errors surface as exceptions from Read.
        ''' </summary>
        Protected Overrides Function GetSchemaSerializable() As XmlSchema
            Dim stream As New MemoryStream()
            Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
            ' Without rewinding, the reader would start at the end of what was just written and
            ' find no schema to read.
            stream.Position = 0
            Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
        End Function

        ''' <summary>
        ''' Convenience overload that rebinds both the dataset's table field and that table's own
        ''' column fields.
        ''' </summary>
        Friend Overloads Sub InitVars()
            Me.InitVars(True)
        End Sub

        ''' <summary>
        ''' Rebinds tableAppointments by name. When initTable is True it also asks the table to
        ''' rebind its column fields. The binary deserialization path passes False because the
        ''' table's own deserialization constructor has already done that.
        ''' </summary>
        Friend Overloads Sub InitVars(ByVal initTable As Boolean)
            ' Tables("Appointments") yields Nothing when absent, and the cast of Nothing succeeds.
            ' A table with that name that is a plain DataTable makes the cast throw
            ' InvalidCastException.
            Me.tableAppointments = CType(Me.Tables("Appointments"), AppointmentsDataTable)
            If initTable AndAlso (Not Me.tableAppointments Is Nothing) Then
                Me.tableAppointments.InitVars()
            End If
        End Sub

        ''' <summary>
        ''' Only removals trigger a rebind. For example, calling Tables.Remove on the Appointments
        ''' table raises Remove, InitVars finds no such table, and the Appointments property starts
        ''' returning Nothing instead of the detached table.
        ''' </summary>
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
            If (e.Action = CollectionChangeAction.Remove) Then
                Me.InitVars()
            End If
        End Sub

        ''' <summary>
        ''' Builds the complex type that describes this dataset for XML schema export. A throwaway
        ''' instance supplies the full schema, which is added to xs. The returned type is just a
        ''' sequence holding one wildcard element in the dataset's namespace, so the real structure
        ''' lives in the schema placed in the set.
        ''' </summary>
        Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim ds As New DoctorLetterDataDataSet()
            Dim type As New XmlSchemaComplexType()
            Dim sequence As New XmlSchemaSequence()
            ' Each call constructs a new dataset and adds another copy of its schema to xs, so
            ' calling it twice with the same set adds the schema twice.
            xs.Add(ds.GetSchemaSerializable())
            Dim any As New XmlSchemaAny()
            ' The wildcard is limited to the dataset's own namespace, which ties the element
            ' content to the schema just added.
            any.Namespace = ds.Namespace
            sequence.Items.Add(any)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' Runtime deserialization constructor. Passing False to the base stops it from building
        ''' the schema itself, so this constructor decides how the schema is restored. Binary format
        ''' restores tables and rows in the base; the XML format path below rebuilds the schema from
        ''' the serialized XSD text and then loads data with GetSerializationData.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context, False)
            ' In binary form the base has already recreated the tables, so only the cached table
            ' field is rebound, and the table's own column fields are left to its deserialization
            ' constructor.
            If Me.IsBinarySerialized(info, context) Then
                Me.InitVars(False)
                Dim binaryChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, binaryChangedHandler
                AddHandler Me.Relations.CollectionChanged, binaryChangedHandler
            Else
                ' The serialized schema is stored as a string under the "XmlSchema" key and is
                ' needed by both XML branches below.
                Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
                ' Mirrors ReadXmlSerializable: with an embedded schema, the typed table is rebuilt
                ' from a staging DataSet; otherwise the schema text is read straight into this
                ' instance.
                If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
                    Dim ds As New DataSet()
                    Dim dsSchemaReader As New XmlTextReader(New StringReader(strSchema))
                    ' With no resolver, external references inside the schema text are not
                    ' resolved while it is read.
                    dsSchemaReader.XmlResolver = Nothing
                    ds.ReadXmlSchema(dsSchemaReader)
                    ' As in ReadXmlSerializable, the typed table is added only when the staged
                    ' schema defines Appointments; the copy constructor takes table settings and
                    ' Merge adds the columns.
                    If (Not ds.Tables("Appointments") Is Nothing) Then
                        Me.Tables.Add(New AppointmentsDataTable(ds.Tables("Appointments")))
                    End If
                    Me.DataSetName = ds.DataSetName
                    Me.Prefix = ds.Prefix
                    Me.Namespace = ds.Namespace
                    Me.Locale = ds.Locale
                    Me.CaseSensitive = ds.CaseSensitive
                    Me.EnforceConstraints = ds.EnforceConstraints
                    ' Only schema exists in the staging set at this point; row data is loaded
                    ' afterwards by GetSerializationData.
                    Me.Merge(ds, False, MissingSchemaAction.Add)
                    Me.InitVars()
                Else
                    Dim schemaReader As New XmlTextReader(New StringReader(strSchema))
                    schemaReader.XmlResolver = Nothing
                    ' Schema text is read directly into this instance; no typed table is created
                    ' on this branch.
                    Me.ReadXmlSchema(schemaReader)
                End If
                ' Loads the serialized rows into whatever schema the branch above produced, so it
                ' must come after either branch has set that schema up.
                Me.GetSerializationData(info, context)
                ' Handlers are attached only after the data is loaded, matching the public
                ' constructor: building the schema does not itself reach SchemaChanged.
                Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
            End If
        End Sub

        ''' <summary>
        ''' Builds the schema through InitClassBase, then stores descriptive strings in the
        ''' dataset's ExtendedProperties. Those entries are plain key/value pairs that nothing in
        ''' this class reads. ExtendedProperties rejects a duplicate key, so running this twice on
        ''' one instance would throw; only the public constructor calls it.
        ''' </summary>
        Private Sub InitClass()
            Me.InitClassBase()
            Me.ExtendedProperties.Add("DataAdapterName", "DoctorLetterDataDataAdapter")
            Me.ExtendedProperties.Add("BigImage", " ")
            Me.ExtendedProperties.Add("SmallImage", " ")
            Me.ExtendedProperties.Add("Image", " ")
            ' The numeric string is stored as-is; nothing in this class interprets it.
            Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2065")
            Me.ExtendedProperties.Add("DataSetName", "DoctorLetterDataDataSet")
            Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IDoctorLetterDataDataAdapter")
            Me.ExtendedProperties.Add("ObjectName", "DoctorLetterData")
            Me.ExtendedProperties.Add("ObjectDescription", "DoctorLetterData")
            Me.ExtendedProperties.Add("ObjectType", "DataProvider")
            Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
            Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
            Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
            Me.ExtendedProperties.Add("CachePriority", "Medium")
            Me.ExtendedProperties.Add("DefaultBusinessComponent", "Appointments")
            Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
            Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
            Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
        End Sub

        ''' <summary>
        ''' Shared minimum schema used by both InitClass and InitializeDerivedDataSet. It sets the
        ''' dataset name and XML namespace, then creates the Appointments table, whose own
        ''' constructor builds all columns, and registers it in Tables.
        ''' </summary>
        Private Sub InitClassBase()
            Me.DataSetName = "DoctorLetterDataDataSet"
            Me.Namespace = "http://www.tempuri.org/DoctorLetterData"
            Me.tableAppointments = New AppointmentsDataTable()
            ' The field is set before the table is added, so tableAppointments and
            ' Tables("Appointments") refer to the same object from the start.
            Me.Tables.Add(Me.tableAppointments)
        End Sub

        ''' <summary>
        ''' Typed table for appointment rows. It keeps one cached DataColumn field per column,
        ''' exposes those fields to AppointmentsRow, and converts base row events into typed events.
        ''' Columns are created by InitClass in a fixed order that the parameterized
        ''' AddAppointmentsRow depends on.
        ''' </summary>
        <Serializable()> _
        Public Class AppointmentsDataTable
            Inherits DataTable
            Implements IEnumerable

            ''' <summary>
            ''' Cached columns, one per column InitClass creates. InitVars refills them by name
            ''' after cloning or deserialization; columnSuburb is bound to the column named
            ''' LocationSuburb.
            ''' </summary>
            Private columnAppointmentGUID As DataColumn
            Private columnAppointmentStartTime As DataColumn
            Private columnAppointmentDate As DataColumn
            Private columnPractitionerFirstName As DataColumn
            Private columnPractitionerLastName As DataColumn
            Private columnPractitionerFullName As DataColumn
            Private columnPractitionerTitleGUID As DataColumn
            Private columnTitle As DataColumn
            Private columnLabelID As DataColumn
            Private columnLocation As DataColumn
            Private columnLocationAddressLine1 As DataColumn
            Private columnLocationAddressLine2 As DataColumn
            Private columnPostcodeGUID As DataColumn
            Private columnPostcode As DataColumn
            Private columnLocationPhone As DataColumn
            Private columnLocationEmail As DataColumn
            Private columnLocationFax As DataColumn
            Private columnSuburb As DataColumn

            ''' <summary>
            ''' The table name is set before InitClass, so the table is already named "Appointments"
            ''' when InitClassBase adds it to the dataset and when columns are attached.
            ''' </summary>
            Public Sub New()
                MyBase.New()
                Me.TableName = "Appointments"
                Me.BeginInit()
                Me.InitClass()
                Me.EndInit()
            End Sub

            ''' <summary>
            ''' Copies table-level settings from an untyped table during XML reads and
            ''' deserialization. It creates no columns; the caller's Merge adds them. The source
            ''' table must belong to a DataSet, since its dataset is consulted; a detached source
            ''' causes a NullReferenceException.
            ''' </summary>
            Friend Sub New(ByVal table As DataTable)
                MyBase.New(table.TableName)
                ' Case sensitivity is copied only when the source table overrode its dataset's
                ' value; otherwise this table keeps inheriting from whichever dataset it joins.
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                ' Locales are compared by their culture names, so two CultureInfo objects for the
                ' same culture count as equal and the locale is left inherited.
                If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                    Me.Locale = table.Locale
                End If
                If (table.Namespace <> table.DataSet.Namespace) Then
                    Me.Namespace = table.Namespace
                End If
                ' Prefix, minimum capacity and display expression are copied unconditionally,
                ' since a table does not inherit them from its dataset.
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
                Me.DisplayExpression = table.DisplayExpression
            End Sub

            ''' <summary>
            ''' Browsable(False) keeps the count out of property grids; the value is simply the
            ''' number of rows in the collection, including rows marked Deleted.
            ''' </summary>
            <Browsable(False)> _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property

            ''' <summary>
            ''' Indexes Rows directly, so an index outside 0 to Count minus 1 throws, and each row
            ''' is cast to AppointmentsRow, which holds for rows built by this table.
            ''' </summary>
            Default Public ReadOnly Property Item(ByVal index As Integer) As AppointmentsRow
                Get
                    Return CType(Me.Rows(index), AppointmentsRow)
                End Get
            End Property

            ''' <summary>
            ''' Lets For Each walk the table directly; the enumerator yields rows typed as Object,
            ''' and each is an AppointmentsRow.
            ''' </summary>
            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator()
            End Function

            ''' <summary>
            ''' Base Clone copies columns but not rows; InitVars then points the clone's cached
            ''' fields at its own columns instead of leaving them unset.
            ''' </summary>
            Public Overrides Function Clone() As DataTable
                Dim cln As AppointmentsDataTable = CType(MyBase.Clone(), AppointmentsDataTable)
                cln.InitVars()
                Return cln
            End Function

            ''' <summary>
            ''' Adds a row previously created with NewAppointmentsRow. A row that already belongs to
            ''' this table or to another table is rejected by the row collection with an exception.
            ''' </summary>
            Public Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
                Me.Rows.Add(row)
            End Sub

            ''' <summary>
            ''' NewRow goes through NewRowFromBuilder, so the cast cannot fail. The row is detached
            ''' until it is added, and its AppointmentGUID is already a fresh value.
            ''' </summary>
            Public Function NewAppointmentsRow() As AppointmentsRow
                Return CType(Me.NewRow(), AppointmentsRow)
            End Function

            ''' <summary>
            ''' Hook used by the base NewRow: every row this table builds is an AppointmentsRow.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New AppointmentsRow(builder)
            End Function

            ''' <summary>
            ''' Tells the base table which row type to create, so row arrays from methods like
            ''' Select hold AppointmentsRow objects.
            ''' </summary>
            Protected Overrides Function GetRowType() As Type
                Return GetType(AppointmentsRow)
            End Function

            ''' <summary>
            ''' Rows.Remove takes the row out of the table entirely rather than marking it Deleted,
            ''' so no pending delete remains for an adapter to send.
            ''' </summary>
            Public Sub RemoveAppointmentsRow(ByVal row As AppointmentsRow)
                Me.Rows.Remove(row)
            End Sub

            ''' <summary>
            ''' Builds the XML schema type used when this table is exported on its own. The full
            ''' dataset schema is added to xs, and the returned type expects any number of schema
            ''' elements followed by exactly one diffgram element, each processed laxly. Two fixed
            ''' attributes identify the namespace and the table type name.
            ''' </summary>
            Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
                Dim type As New XmlSchemaComplexType()
                Dim sequence As New XmlSchemaSequence()
                Dim ds As New DoctorLetterDataDataSet()
                xs.Add(ds.GetSchemaSerializable())
                Dim any1 As New XmlSchemaAny()
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                ' MinOccurs 0 with MaxOccurs Decimal.MaxValue makes the inline schema element
                ' optional and unbounded.
                any1.MinOccurs = New Decimal(0)
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As New XmlSchemaAny()
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one diffgram
                ' element carrying the data.
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As New XmlSchemaAttribute()
                attribute1.Name = "namespace"
                ' The namespace attribute is fixed to the dataset's namespace, read from the
                ' throwaway instance built above.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As New XmlSchemaAttribute()
                attribute2.Name = "tableTypeName"
                attribute2.FixedValue = "AppointmentsDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                Return type
            End Function

            ''' <summary>
            ''' The base restores columns and rows from the serialized form; InitVars then binds the
            ''' cached fields to those restored columns by name.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
                Me.InitVars()
            End Sub

            ''' <summary>
            ''' Each column accessor returns its cached field; it is Nothing until InitClass or
            ''' InitVars has run, and the row properties pass it straight to the DataRow indexer.
            ''' </summary>
            Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
                Get
                    Return Me.columnAppointmentGUID
                End Get
            End Property

            Public ReadOnly Property AppointmentStartTimeColumn() As DataColumn
                Get
                    Return Me.columnAppointmentStartTime
                End Get
            End Property

            Public ReadOnly Property AppointmentDateColumn() As DataColumn
                Get
                    Return Me.columnAppointmentDate
                End Get
            End Property

            Public ReadOnly Property PractitionerFirstNameColumn() As DataColumn
                Get
                    Return Me.columnPractitionerFirstName
                End Get
            End Property

            Public ReadOnly Property PractitionerLastNameColumn() As DataColumn
                Get
                    Return Me.columnPractitionerLastName
                End Get
            End Property

            Public ReadOnly Property PractitionerFullNameColumn() As DataColumn
                Get
                    Return Me.columnPractitionerFullName
                End Get
            End Property

            Public ReadOnly Property PractitionerTitleGUIDColumn() As DataColumn
                Get
                    Return Me.columnPractitionerTitleGUID
                End Get
            End Property

            Public ReadOnly Property TitleColumn() As DataColumn
                Get
                    Return Me.columnTitle
                End Get
            End Property

            Public ReadOnly Property LabelIDColumn() As DataColumn
                Get
                    Return Me.columnLabelID
                End Get
            End Property

            Public ReadOnly Property LocationColumn() As DataColumn
                Get
                    Return Me.columnLocation
                End Get
            End Property

            Public ReadOnly Property LocationAddressLine1Column() As DataColumn
                Get
                    Return Me.columnLocationAddressLine1
                End Get
            End Property

            Public ReadOnly Property LocationAddressLine2Column() As DataColumn
                Get
                    Return Me.columnLocationAddressLine2
                End Get
            End Property

            Public ReadOnly Property PostcodeGUIDColumn() As DataColumn
                Get
                    Return Me.columnPostcodeGUID
                End Get
            End Property

            Public ReadOnly Property PostcodeColumn() As DataColumn
                Get
                    Return Me.columnPostcode
                End Get
            End Property

            Public ReadOnly Property LocationPhoneColumn() As DataColumn
                Get
                    Return Me.columnLocationPhone
                End Get
            End Property

            Public ReadOnly Property LocationEmailColumn() As DataColumn
                Get
                    Return Me.columnLocationEmail
                End Get
            End Property

            Public ReadOnly Property LocationFaxColumn() As DataColumn
                Get
                    Return Me.columnLocationFax
                End Get
            End Property

            ''' <summary>
            ''' Named SuburbColumn, but it returns the column whose name is LocationSuburb.
            ''' </summary>
            Public ReadOnly Property SuburbColumn() As DataColumn
                Get
                    Return Me.columnSuburb
                End Get
            End Property

            ''' <summary>
            ''' Typed counterparts of the base row events; they are raised by the On overrides at
            ''' the end of this class, after the base events.
            ''' </summary>
            Public Event AppointmentsRowChanged As AppointmentsRowChangeEventHandler

            Public Event AppointmentsRowChanging As AppointmentsRowChangeEventHandler

            Public Event AppointmentsRowDeleted As AppointmentsRowChangeEventHandler

            Public Event AppointmentsRowDeleting As AppointmentsRowChangeEventHandler

            ''' <summary>
            ''' Creates, fills and adds a row in one call. The values are placed by position, so
            ''' their order has to match the column order in InitClass: for example, labelID is the
            ''' ninth value and lands in LabelID. A value of the wrong type for its column makes the
            ''' row assignment throw.
            ''' </summary>
            Public Function AddAppointmentsRow(ByVal appointmentGUID As Guid, ByVal appointmentStartTime As Date, ByVal appointmentDate As Date, ByVal practitionerFirstName As String, ByVal practitionerLastName As String, ByVal practitionerFullName As String, ByVal practitionerTitleGUID As Guid, ByVal title As String, ByVal labelID As Integer, ByVal location As String, ByVal locationAddressLine1 As String, ByVal locationAddressLine2 As String, ByVal postcodeGUID As Guid, ByVal postcode As String, ByVal locationPhone As String, ByVal locationEmail As String, ByVal locationFax As String, ByVal locationsuburb As String) As AppointmentsRow
                Dim rowAppointmentsRow As AppointmentsRow = CType(Me.NewRow(), AppointmentsRow)
                ' Assigning ItemArray replaces the fresh GUID that the row constructor put into
                ' AppointmentGUID with the appointmentGUID argument.
                rowAppointmentsRow.ItemArray = New Object() {appointmentGUID, appointmentStartTime, appointmentDate, practitionerFirstName, practitionerLastName, practitionerFullName, practitionerTitleGUID, title, labelID, location, locationAddressLine1, locationAddressLine2, postcodeGUID, postcode, locationPhone, locationEmail, locationFax, locationsuburb}
                ' The row is added only after all values are set, so RowChanging and RowChanged
                ' see the complete row.
                Me.Rows.Add(rowAppointmentsRow)
                Return rowAppointmentsRow
            End Function

            ''' <summary>
            ''' Rebinds every cached column field by name. A name missing from Columns leaves its
            ''' field Nothing, without any error here; the failure appears only when a row property
            ''' uses that column.
            ''' </summary>
            Friend Sub InitVars()
                Me.columnAppointmentGUID = Me.Columns("AppointmentGUID")
                Me.columnAppointmentStartTime = Me.Columns("AppointmentStartTime")
                Me.columnAppointmentDate = Me.Columns("AppointmentDate")
                Me.columnPractitionerFirstName = Me.Columns("PractitionerFirstName")
                Me.columnPractitionerLastName = Me.Columns("PractitionerLastName")
                Me.columnPractitionerFullName = Me.Columns("PractitionerFullName")
                Me.columnPractitionerTitleGUID = Me.Columns("PractitionerTitleGUID")
                Me.columnTitle = Me.Columns("Title")
                Me.columnLabelID = Me.Columns("LabelID")
                Me.columnLocation = Me.Columns("Location")
                Me.columnLocationAddressLine1 = Me.Columns("LocationAddressLine1")
                Me.columnLocationAddressLine2 = Me.Columns("LocationAddressLine2")
                Me.columnPostcodeGUID = Me.Columns("PostcodeGUID")
                Me.columnPostcode = Me.Columns("Postcode")
                Me.columnLocationPhone = Me.Columns("LocationPhone")
                Me.columnLocationEmail = Me.Columns("LocationEmail")
                Me.columnLocationFax = Me.Columns("LocationFax")
                ' The field is named Suburb, but the column is looked up as LocationSuburb,
                ' matching the name used in InitClass.
                Me.columnSuburb = Me.Columns("LocationSuburb")
            End Sub

            ''' <summary>
            ''' Creates the eighteen columns in the order AddAppointmentsRow depends on, then adds
            ''' table-level metadata. A second call on the same table would add columns with names
            ''' already present and throw, so only the constructor runs it.
            ''' </summary>
            Public Sub InitClass()
                ' An empty expression means a stored column rather than a computed one, and
                ' Element mapping writes it as a child element in XML.
                Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(Guid), "", MappingType.Element)
                Me.columnAppointmentGUID.Caption = "Appointment GUID"
                ' The default Guid.Empty is overridden for rows built by this table, because the
                ' AppointmentsRow constructor assigns a new GUID.
                Me.columnAppointmentGUID.DefaultValue = Guid.Empty
                ' These ExtendedProperties entries are only strings attached to the column;
                ' DataColumn does not act on them, so, for example, "AllowDBNulls" set to "false"
                ' does not stop DBNull being stored.
                Me.columnAppointmentGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("AutoGenerated", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("IsKey", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("DeklaritType", "guid")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Description", "Appointment GUID")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Length", "32")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Decimals", "0")
                Me.columnAppointmentGUID.ExtendedProperties.Add("AllowDBNulls", "false")
                Me.columnAppointmentGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("IsInReader", "true")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnAppointmentGUID.ExtendedProperties.Add("Deklarit.InternalName", "AppointmentGUID")
                Me.Columns.Add(Me.columnAppointmentGUID)

                ' With a DBNull default, a new row has no start time, and reading
                ' AppointmentStartTime before setting it throws StrongTypingException.
                Me.columnAppointmentStartTime = New DataColumn("AppointmentStartTime", GetType(Date), "", MappingType.Element)
                Me.columnAppointmentStartTime.Caption = "Appointment Time"
                Me.columnAppointmentStartTime.DefaultValue = Convert.DBNull
                Me.columnAppointmentStartTime.ExtendedProperties.Add("IsKey", "false")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("DeklaritType", "dtime")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("Description", "Appointment Time")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("Length", "7")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("Decimals", "5")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("AllowDBNulls", "false")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("IsInReader", "true")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnAppointmentStartTime.ExtendedProperties.Add("Deklarit.InternalName", "AppointmentStartTime")
                Me.Columns.Add(Me.columnAppointmentStartTime)

                Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(Date), "", MappingType.Element)
                Me.columnAppointmentDate.Caption = "Appointment Date"
                ' Date.MinValue as default means a new row reports IsAppointmentDateNull as False
                ' and returns that minimum date until set.
                Me.columnAppointmentDate.DefaultValue = Date.MinValue
                Me.columnAppointmentDate.ExtendedProperties.Add("IsKey", "false")
                Me.columnAppointmentDate.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnAppointmentDate.ExtendedProperties.Add("DeklaritType", "date")
                Me.columnAppointmentDate.ExtendedProperties.Add("Description", "Appointment Date")
                Me.columnAppointmentDate.ExtendedProperties.Add("Length", "8")
                Me.columnAppointmentDate.ExtendedProperties.Add("Decimals", "0")
                Me.columnAppointmentDate.ExtendedProperties.Add("AllowDBNulls", "false")
                Me.columnAppointmentDate.ExtendedProperties.Add("IsInReader", "true")
                Me.columnAppointmentDate.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnAppointmentDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnAppointmentDate.ExtendedProperties.Add("Deklarit.InternalName", "AppointmentDate")
                Me.Columns.Add(Me.columnAppointmentDate)

                Me.columnPractitionerFirstName = New DataColumn("PractitionerFirstName", GetType(String), "", MappingType.Element)
                Me.columnPractitionerFirstName.Caption = "User Firstname"
                ' MaxLength is enforced on assignment: a first name of 41 characters is rejected
                ' with an exception, while 40 is accepted.
                Me.columnPractitionerFirstName.MaxLength = 40
                Me.columnPractitionerFirstName.DefaultValue = Convert.DBNull
                Me.columnPractitionerFirstName.ExtendedProperties.Add("SuperType", "UserFirstname")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("SubtypeGroup", "PractitionerUserID")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("IsKey", "false")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("Description", "User Firstname")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("Length", "40")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("Decimals", "0")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("IsInReader", "true")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnPractitionerFirstName.ExtendedProperties.Add("Deklarit.InternalName", "PractitionerFirstName")
                Me.Columns.Add(Me.columnPractitionerFirstName)

                Me.columnPractitionerLastName = New DataColumn("PractitionerLastName", GetType(String), "", MappingType.Element)
                Me.columnPractitionerLastName.Caption = "User Last Name"
                Me.columnPractitionerLastName.MaxLength = 40
                Me.columnPractitionerLastName.DefaultValue = Convert.DBNull
                Me.columnPractitionerLastName.ExtendedProperties.Add("SuperType", "UserLastName")
                Me.columnPractitionerLastName.ExtendedProperties.Add("SubtypeGroup", "PractitionerUserID")
                Me.columnPractitionerLastName.ExtendedProperties.Add("IsKey", "false")
                Me.columnPractitionerLastName.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnPractitionerLastName.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnPractitionerLastName.ExtendedProperties.Add("Description", "User Last Name")
                Me.columnPractitionerLastName.ExtendedProperties.Add("Length", "40")
                Me.columnPractitionerLastName.ExtendedProperties.Add("Decimals", "0")
                Me.columnPractitionerLastName.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnPractitionerLastName.ExtendedProperties.Add("IsInReader", "true")
                Me.columnPractitionerLastName.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnPractitionerLastName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnPractitionerLastName.ExtendedProperties.Add("Deklarit.InternalName", "PractitionerLastName")
                Me.Columns.Add(Me.columnPractitionerLastName)

                Me.columnPractitionerFullName = New DataColumn("PractitionerFullName", GetType(String), "", MappingType.Element)
                Me.columnPractitionerFullName.Caption = "User Full Name"
                ' The full name allows up to 100 characters, more than the 40 plus 40 allowed for
                ' first and last name.
                Me.columnPractitionerFullName.MaxLength = 100
                Me.columnPractitionerFullName.DefaultValue = Convert.DBNull
                Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnPractitionerFullName.ExtendedProperties.Add("SuperType", "UserFullName")
                Me.columnPractitionerFullName.ExtendedProperties.Add("SubtypeGroup", "PractitionerUserID")
                Me.columnPractitionerFullName.ExtendedProperties.Add("IsKey", "false")
                Me.columnPractitionerFullName.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnPractitionerFullName.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Description", "User Full Name")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Length", "100")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Decimals", "0")
                Me.columnPractitionerFullName.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnPractitionerFullName.ExtendedProperties.Add("Deklarit.InternalName", "PractitionerFullName")
                Me.Columns.Add(Me.columnPractitionerFullName)

                ' Unlike AppointmentGUID and PostcodeGUID, this GUID column defaults to DBNull, so
                ' a new row reports it as null.
                Me.columnPractitionerTitleGUID = New DataColumn("PractitionerTitleGUID", GetType(Guid), "", MappingType.Element)
                Me.columnPractitionerTitleGUID.Caption = "Practitioner Title GUID"
                Me.columnPractitionerTitleGUID.DefaultValue = Convert.DBNull
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("AutoGenerated", "true")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("SuperType", "UserTitleGUID")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("SubtypeGroup", "PractitionerUserID")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("IsKey", "false")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("DeklaritType", "guid")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Description", "Practitioner Title GUID")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Length", "32")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Decimals", "0")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("IsInReader", "true")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnPractitionerTitleGUID.ExtendedProperties.Add("Deklarit.InternalName", "PractitionerTitleGUID")
                Me.Columns.Add(Me.columnPractitionerTitleGUID)

                Me.columnTitle = New DataColumn("Title", GetType(String), "", MappingType.Element)
                Me.columnTitle.Caption = "Title"
                Me.columnTitle.MaxLength = 50
                Me.columnTitle.DefaultValue = Convert.DBNull
                Me.columnTitle.ExtendedProperties.Add("IsKey", "false")
                Me.columnTitle.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnTitle.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnTitle.ExtendedProperties.Add("Description", "Title")
                Me.columnTitle.ExtendedProperties.Add("Length", "50")
                Me.columnTitle.ExtendedProperties.Add("Decimals", "0")
                Me.columnTitle.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnTitle.ExtendedProperties.Add("IsInReader", "true")
                Me.columnTitle.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnTitle.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnTitle.ExtendedProperties.Add("Deklarit.InternalName", "Title")
                Me.Columns.Add(Me.columnTitle)

                ' LabelID holds an Integer with a DBNull default; reading it on a new row throws
                ' StrongTypingException until a value is set.
                Me.columnLabelID = New DataColumn("LabelID", GetType(Integer), "", MappingType.Element)
                Me.columnLabelID.Caption = "Label ID"
                Me.columnLabelID.DefaultValue = Convert.DBNull
                Me.columnLabelID.ExtendedProperties.Add("SuperType", "LocationID")
                Me.columnLabelID.ExtendedProperties.Add("SubtypeGroup", "LocationID")
                Me.columnLabelID.ExtendedProperties.Add("IsKey", "false")
                Me.columnLabelID.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLabelID.ExtendedProperties.Add("DeklaritType", "int")
                Me.columnLabelID.ExtendedProperties.Add("Description", "Label ID")
                Me.columnLabelID.ExtendedProperties.Add("Length", "5")
                Me.columnLabelID.ExtendedProperties.Add("Decimals", "0")
                Me.columnLabelID.ExtendedProperties.Add("AllowDBNulls", "false")
                Me.columnLabelID.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLabelID.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLabelID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLabelID.ExtendedProperties.Add("Deklarit.InternalName", "LabelID")
                Me.Columns.Add(Me.columnLabelID)

                Me.columnLocation = New DataColumn("Location", GetType(String), "", MappingType.Element)
                Me.columnLocation.Caption = "Location"
                Me.columnLocation.MaxLength = 50
                Me.columnLocation.DefaultValue = Convert.DBNull
                Me.columnLocation.ExtendedProperties.Add("IsKey", "false")
                Me.columnLocation.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLocation.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnLocation.ExtendedProperties.Add("Description", "Location")
                Me.columnLocation.ExtendedProperties.Add("Length", "50")
                Me.columnLocation.ExtendedProperties.Add("Decimals", "0")
                Me.columnLocation.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnLocation.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLocation.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLocation.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLocation.ExtendedProperties.Add("Deklarit.InternalName", "Location")
                Me.Columns.Add(Me.columnLocation)

                Me.columnLocationAddressLine1 = New DataColumn("LocationAddressLine1", GetType(String), "", MappingType.Element)
                Me.columnLocationAddressLine1.Caption = "Location Address Line1"
                ' Both address lines allow up to 200 characters each.
                Me.columnLocationAddressLine1.MaxLength = 200
                Me.columnLocationAddressLine1.DefaultValue = Convert.DBNull
                Me.columnLocationAddressLine1.ExtendedProperties.Add("IsKey", "false")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("Description", "Location Address Line1")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("Length", "200")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("Decimals", "0")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLocationAddressLine1.ExtendedProperties.Add("Deklarit.InternalName", "LocationAddressLine1")
                Me.Columns.Add(Me.columnLocationAddressLine1)

                Me.columnLocationAddressLine2 = New DataColumn("LocationAddressLine2", GetType(String), "", MappingType.Element)
                Me.columnLocationAddressLine2.Caption = "Location Address Line2"
                Me.columnLocationAddressLine2.MaxLength = 200
                Me.columnLocationAddressLine2.DefaultValue = Convert.DBNull
                Me.columnLocationAddressLine2.ExtendedProperties.Add("IsKey", "false")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("Description", "Location Address Line2")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("Length", "200")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("Decimals", "0")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLocationAddressLine2.ExtendedProperties.Add("Deklarit.InternalName", "LocationAddressLine2")
                Me.Columns.Add(Me.columnLocationAddressLine2)

                Me.columnPostcodeGUID = New DataColumn("PostcodeGUID", GetType(Guid), "", MappingType.Element)
                Me.columnPostcodeGUID.Caption = "Postcode GUID"
                ' Guid.Empty as default means a new row reports IsPostcodeGUIDNull as False and
                ' returns the empty GUID.
                Me.columnPostcodeGUID.DefaultValue = Guid.Empty
                Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnPostcodeGUID.ExtendedProperties.Add("IsKey", "false")
                Me.columnPostcodeGUID.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnPostcodeGUID.ExtendedProperties.Add("DeklaritType", "guid")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Description", "Postcode GUID")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Length", "32")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Decimals", "0")
                Me.columnPostcodeGUID.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnPostcodeGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
                Me.columnPostcodeGUID.ExtendedProperties.Add("IsInReader", "true")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnPostcodeGUID.ExtendedProperties.Add("Deklarit.InternalName", "PostcodeGUID")
                Me.Columns.Add(Me.columnPostcodeGUID)

                Me.columnPostcode = New DataColumn("Postcode", GetType(String), "", MappingType.Element)
                Me.columnPostcode.Caption = "Postcode"
                ' A postcode longer than 10 characters is rejected on assignment.
                Me.columnPostcode.MaxLength = 10
                Me.columnPostcode.DefaultValue = Convert.DBNull
                Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnPostcode.ExtendedProperties.Add("IsKey", "false")
                Me.columnPostcode.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnPostcode.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnPostcode.ExtendedProperties.Add("Description", "Postcode")
                Me.columnPostcode.ExtendedProperties.Add("Length", "10")
                Me.columnPostcode.ExtendedProperties.Add("Decimals", "0")
                Me.columnPostcode.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnPostcode.ExtendedProperties.Add("IsInReader", "true")
                Me.columnPostcode.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnPostcode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnPostcode.ExtendedProperties.Add("Deklarit.InternalName", "Postcode")
                Me.Columns.Add(Me.columnPostcode)

                Me.columnLocationPhone = New DataColumn("LocationPhone", GetType(String), "", MappingType.Element)
                Me.columnLocationPhone.Caption = "Location Phone"
                ' Phone and fax are both limited to 14 characters.
                Me.columnLocationPhone.MaxLength = 14
                Me.columnLocationPhone.DefaultValue = Convert.DBNull
                Me.columnLocationPhone.ExtendedProperties.Add("IsKey", "false")
                Me.columnLocationPhone.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLocationPhone.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnLocationPhone.ExtendedProperties.Add("Description", "Location Phone")
                Me.columnLocationPhone.ExtendedProperties.Add("Length", "14")
                Me.columnLocationPhone.ExtendedProperties.Add("Decimals", "0")
                Me.columnLocationPhone.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnLocationPhone.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLocationPhone.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLocationPhone.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLocationPhone.ExtendedProperties.Add("Deklarit.InternalName", "LocationPhone")
                Me.Columns.Add(Me.columnLocationPhone)

                Me.columnLocationEmail = New DataColumn("LocationEmail", GetType(String), "", MappingType.Element)
                Me.columnLocationEmail.Caption = "Location Email"
                Me.columnLocationEmail.MaxLength = 50
                ' The only string column defaulting to an empty string, so reading LocationEmail
                ' on a new row returns an empty string instead of throwing.
                Me.columnLocationEmail.DefaultValue = ""
                Me.columnLocationEmail.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnLocationEmail.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnLocationEmail.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnLocationEmail.ExtendedProperties.Add("IsKey", "false")
                Me.columnLocationEmail.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLocationEmail.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnLocationEmail.ExtendedProperties.Add("Description", "Location Email")
                Me.columnLocationEmail.ExtendedProperties.Add("Length", "50")
                Me.columnLocationEmail.ExtendedProperties.Add("Decimals", "0")
                Me.columnLocationEmail.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnLocationEmail.ExtendedProperties.Add("TreatEmptyAsNull", "true")
                Me.columnLocationEmail.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLocationEmail.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLocationEmail.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLocationEmail.ExtendedProperties.Add("Deklarit.InternalName", "LocationEmail")
                Me.Columns.Add(Me.columnLocationEmail)

                Me.columnLocationFax = New DataColumn("LocationFax", GetType(String), "", MappingType.Element)
                Me.columnLocationFax.Caption = "Location Fax"
                Me.columnLocationFax.MaxLength = 14
                Me.columnLocationFax.DefaultValue = Convert.DBNull
                Me.columnLocationFax.ExtendedProperties.Add("IsKey", "false")
                Me.columnLocationFax.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnLocationFax.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnLocationFax.ExtendedProperties.Add("Description", "Location Fax")
                Me.columnLocationFax.ExtendedProperties.Add("Length", "14")
                Me.columnLocationFax.ExtendedProperties.Add("Decimals", "0")
                Me.columnLocationFax.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnLocationFax.ExtendedProperties.Add("IsInReader", "true")
                Me.columnLocationFax.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnLocationFax.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnLocationFax.ExtendedProperties.Add("Deklarit.InternalName", "LocationFax")
                Me.Columns.Add(Me.columnLocationFax)

                ' Column name LocationSuburb, used by InitVars and by XML, differs from the field
                ' name columnSuburb.
                Me.columnSuburb = New DataColumn("LocationSuburb", GetType(String), "", MappingType.Element)
                Me.columnSuburb.Caption = "LocationSuburb"
                Me.columnSuburb.MaxLength = 50
                Me.columnSuburb.DefaultValue = Convert.DBNull
                Me.columnSuburb.ExtendedProperties.Add("IsKey", "false")
                Me.columnSuburb.ExtendedProperties.Add("ReadOnly", "true")
                Me.columnSuburb.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnSuburb.ExtendedProperties.Add("Description", "Suburb")
                Me.columnSuburb.ExtendedProperties.Add("Length", "50")
                Me.columnSuburb.ExtendedProperties.Add("Decimals", "0")
                Me.columnSuburb.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnSuburb.ExtendedProperties.Add("IsInReader", "true")
                Me.columnSuburb.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnSuburb.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnSuburb.ExtendedProperties.Add("Deklarit.InternalName", "Suburb")
                Me.Columns.Add(Me.columnSuburb)

                ' Table-level metadata strings; like the column entries, nothing in this class
                ' reads them.
                Me.ExtendedProperties.Add("ParentLvl", "")
                Me.ExtendedProperties.Add("LevelName", "DoctorLetterData")
                Me.ExtendedProperties.Add("Description", "Appointments")
                Me.ExtendedProperties.Add("HasOrder", "true")
                Me.ExtendedProperties.Add("OrderAttributes", "AppointmentGUID")
                Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
            End Sub

            ''' <summary>
            ''' The base handler runs first, so plain RowChanged listeners are notified before typed
            ''' ones. The backing event field is checked so event args are built only when a typed
            ''' handler is attached.
            ''' </summary>
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanged(e)
                If (Not Me.AppointmentsRowChangedEvent Is Nothing) Then
                    RaiseEvent AppointmentsRowChanged(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
                End If
            End Sub

            ''' <summary>
            ''' Same order as OnRowChanged: base RowChanging listeners first, then the typed
            ''' AppointmentsRowChanging event.
            ''' </summary>
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanging(e)
                If (Not Me.AppointmentsRowChangingEvent Is Nothing) Then
                    RaiseEvent AppointmentsRowChanging(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
                End If
            End Sub

            ''' <summary>
            ''' Base RowDeleted first, then the typed event carrying the same row and action.
            ''' </summary>
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleted(e)
                If (Not Me.AppointmentsRowDeletedEvent Is Nothing) Then
                    RaiseEvent AppointmentsRowDeleted(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
                End If
            End Sub

            ''' <summary>
            ''' Base RowDeleting first, then the typed event; the row is cast to AppointmentsRow as
            ''' in the other overrides.
            ''' </summary>
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleting(e)
                If (Not Me.AppointmentsRowDeletingEvent Is Nothing) Then
                    RaiseEvent AppointmentsRowDeleting(Me, New AppointmentsRowChangeEvent(CType(e.Row, AppointmentsRow), e.Action))
                End If
            End Sub

        End Class

        ''' <summary>
        ''' Typed row exposing each column as a property. Getters convert DBNull into
        ''' StrongTypingException, and each column also gets an Is...Null test and a Set...Null
        ''' method. All access goes through the owning table's cached column fields.
        ''' </summary>
        Public Class AppointmentsRow
            Inherits DataRow

            ''' <summary>
            ''' The owning table, captured once at construction, so every property reads its column
            ''' objects from this table.
            ''' </summary>
            Private tableAppointments As AppointmentsDataTable

            ''' <summary>
            ''' Rows are created only by the table's NewRowFromBuilder. The table reference is
            ''' cached before any property is used, because the AppointmentGUID setter below already
            ''' needs it.
            ''' </summary>
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                Me.tableAppointments = CType(Me.Table, AppointmentsDataTable)
                ' Each row built by the table therefore gets a distinct AppointmentGUID instead of
                ' the column default Guid.Empty.
                Me.AppointmentGUID = Guid.NewGuid()
            End Sub

            ''' <summary>
            ''' The cast from the stored object fails with InvalidCastException when the cell holds
            ''' DBNull; the getter wraps that as StrongTypingException, keeping the cast error as
            ''' the inner exception.
            ''' </summary>
            Public Property AppointmentGUID() As Guid
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.AppointmentGUIDColumn), Guid)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value AppointmentGUID because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Guid)
                    Me(Me.tableAppointments.AppointmentGUIDColumn) = value
                End Set
            End Property

            ''' <summary>
            ''' Tests DBNull directly, so callers can check before reading the property and avoid
            ''' the exception.
            ''' </summary>
            Public Function IsAppointmentGUIDNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.AppointmentGUIDColumn)
            End Function

            ''' <summary>
            ''' Writes DBNull into the cell; afterwards the AppointmentGUID getter throws until a
            ''' GUID is set again.
            ''' </summary>
            Public Sub SetAppointmentGUIDNull()
                Me(Me.tableAppointments.AppointmentGUIDColumn) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' Defaults to DBNull, so on a new row this getter throws until a start time is
            ''' assigned.
            ''' </summary>
            Public Property AppointmentStartTime() As Date
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.AppointmentStartTimeColumn), Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value AppointmentStartTime because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Date)
                    Me(Me.tableAppointments.AppointmentStartTimeColumn) = value
                End Set
            End Property

            Public Function IsAppointmentStartTimeNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.AppointmentStartTimeColumn)
            End Function

            Public Sub SetAppointmentStartTimeNull()
                Me(Me.tableAppointments.AppointmentStartTimeColumn) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' Defaults to Date.MinValue, so this getter returns that value on a new row instead of
            ''' throwing.
            ''' </summary>
            Public Property AppointmentDate() As Date
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.AppointmentDateColumn), Date)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value AppointmentDate because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Date)
                    Me(Me.tableAppointments.AppointmentDateColumn) = value
                End Set
            End Property

            Public Function IsAppointmentDateNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.AppointmentDateColumn)
            End Function

            Public Sub SetAppointmentDateNull()
                Me(Me.tableAppointments.AppointmentDateColumn) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' Converting DBNull to String throws InvalidCastException in Visual Basic, so string
            ''' properties behave like the others and raise StrongTypingException for null cells.
            ''' </summary>
            Public Property PractitionerFirstName() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.PractitionerFirstNameColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value PractitionerFirstName because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    ' Assigning a string longer than the column's MaxLength of 40 throws from the
                    ' DataRow indexer.
                    Me(Me.tableAppointments.PractitionerFirstNameColumn) = value
                End Set
            End Property

            Public Function IsPractitionerFirstNameNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.PractitionerFirstNameColumn)
            End Function

            Public Sub SetPractitionerFirstNameNull()
                Me(Me.tableAppointments.PractitionerFirstNameColumn) = Convert.DBNull
            End Sub

            Public Property PractitionerLastName() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.PractitionerLastNameColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value PractitionerLastName because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.PractitionerLastNameColumn) = value
                End Set
            End Property

            Public Function IsPractitionerLastNameNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.PractitionerLastNameColumn)
            End Function

            Public Sub SetPractitionerLastNameNull()
                Me(Me.tableAppointments.PractitionerLastNameColumn) = Convert.DBNull
            End Sub

            Public Property PractitionerFullName() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.PractitionerFullNameColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value PractitionerFullName because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.PractitionerFullNameColumn) = value
                End Set
            End Property

            Public Function IsPractitionerFullNameNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.PractitionerFullNameColumn)
            End Function

            Public Sub SetPractitionerFullNameNull()
                Me(Me.tableAppointments.PractitionerFullNameColumn) = Convert.DBNull
            End Sub

            Public Property PractitionerTitleGUID() As Guid
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.PractitionerTitleGUIDColumn), Guid)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value PractitionerTitleGUID because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Guid)
                    Me(Me.tableAppointments.PractitionerTitleGUIDColumn) = value
                End Set
            End Property

            Public Function IsPractitionerTitleGUIDNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.PractitionerTitleGUIDColumn)
            End Function

            Public Sub SetPractitionerTitleGUIDNull()
                Me(Me.tableAppointments.PractitionerTitleGUIDColumn) = Convert.DBNull
            End Sub

            Public Property Title() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.TitleColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value Title because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.TitleColumn) = value
                End Set
            End Property

            Public Function IsTitleNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.TitleColumn)
            End Function

            Public Sub SetTitleNull()
                Me(Me.tableAppointments.TitleColumn) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' The Integer cast fails on DBNull, the column default, so read LabelID only after a
            ''' value is set or IsLabelIDNull returns False.
            ''' </summary>
            Public Property LabelID() As Integer
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LabelIDColumn), Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value LabelID because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Integer)
                    Me(Me.tableAppointments.LabelIDColumn) = value
                End Set
            End Property

            Public Function IsLabelIDNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.LabelIDColumn)
            End Function

            Public Sub SetLabelIDNull()
                Me(Me.tableAppointments.LabelIDColumn) = Convert.DBNull
            End Sub

            Public Property Location() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LocationColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value Location because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.LocationColumn) = value
                End Set
            End Property

            Public Function IsLocationNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.LocationColumn)
            End Function

            Public Sub SetLocationNull()
                Me(Me.tableAppointments.LocationColumn) = Convert.DBNull
            End Sub

            Public Property LocationAddressLine1() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LocationAddressLine1Column), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value LocationAddressLine1 because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.LocationAddressLine1Column) = value
                End Set
            End Property

            Public Function IsLocationAddressLine1Null() As Boolean
                Return Me.IsNull(Me.tableAppointments.LocationAddressLine1Column)
            End Function

            Public Sub SetLocationAddressLine1Null()
                Me(Me.tableAppointments.LocationAddressLine1Column) = Convert.DBNull
            End Sub

            Public Property LocationAddressLine2() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LocationAddressLine2Column), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value LocationAddressLine2 because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.LocationAddressLine2Column) = value
                End Set
            End Property

            Public Function IsLocationAddressLine2Null() As Boolean
                Return Me.IsNull(Me.tableAppointments.LocationAddressLine2Column)
            End Function

            Public Sub SetLocationAddressLine2Null()
                Me(Me.tableAppointments.LocationAddressLine2Column) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' Defaults to Guid.Empty, so this getter returns the empty GUID on a new row rather
            ''' than throwing.
            ''' </summary>
            Public Property PostcodeGUID() As Guid
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.PostcodeGUIDColumn), Guid)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value PostcodeGUID because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As Guid)
                    Me(Me.tableAppointments.PostcodeGUIDColumn) = value
                End Set
            End Property

            Public Function IsPostcodeGUIDNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.PostcodeGUIDColumn)
            End Function

            Public Sub SetPostcodeGUIDNull()
                Me(Me.tableAppointments.PostcodeGUIDColumn) = Convert.DBNull
            End Sub

            Public Property Postcode() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.PostcodeColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.PostcodeColumn) = value
                End Set
            End Property

            Public Function IsPostcodeNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.PostcodeColumn)
            End Function

            Public Sub SetPostcodeNull()
                Me(Me.tableAppointments.PostcodeColumn) = Convert.DBNull
            End Sub

            Public Property LocationPhone() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LocationPhoneColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value LocationPhone because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.LocationPhoneColumn) = value
                End Set
            End Property

            Public Function IsLocationPhoneNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.LocationPhoneColumn)
            End Function

            Public Sub SetLocationPhoneNull()
                Me(Me.tableAppointments.LocationPhoneColumn) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' The column defaults to an empty string, so on a new row this returns that value and
            ''' IsLocationEmailNull returns False.
            ''' </summary>
            Public Property LocationEmail() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LocationEmailColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value LocationEmail because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.LocationEmailColumn) = value
                End Set
            End Property

            Public Function IsLocationEmailNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.LocationEmailColumn)
            End Function

            Public Sub SetLocationEmailNull()
                Me(Me.tableAppointments.LocationEmailColumn) = Convert.DBNull
            End Sub

            Public Property LocationFax() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.LocationFaxColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value LocationFax because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.LocationFaxColumn) = value
                End Set
            End Property

            Public Function IsLocationFaxNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.LocationFaxColumn)
            End Function

            Public Sub SetLocationFaxNull()
                Me(Me.tableAppointments.LocationFaxColumn) = Convert.DBNull
            End Sub

            ''' <summary>
            ''' Reads and writes the column named LocationSuburb through SuburbColumn; the null
            ''' helpers for it are IsSuburbNull and SetSuburbNull.
            ''' </summary>
            Public Property LocationSuburb() As String
                Get
                    Try
                        Return CType(Me(Me.tableAppointments.SuburbColumn), String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                    End Try
                End Get
                Set(ByVal value As String)
                    Me(Me.tableAppointments.SuburbColumn) = value
                End Set
            End Property

            ''' <summary>
            ''' Tests the LocationSuburb column; the method name follows the cached field's name,
            ''' not the property's.
            ''' </summary>
            Public Function IsSuburbNull() As Boolean
                Return Me.IsNull(Me.tableAppointments.SuburbColumn)
            End Function

            Public Sub SetSuburbNull()
                Me(Me.tableAppointments.SuburbColumn) = Convert.DBNull
            End Sub

        End Class

        ''' <summary>
        ''' Event data for the typed row events: the row involved and the DataRowAction taken from
        ''' the base event, both fixed at construction.
        ''' </summary>
        Public Class AppointmentsRowChangeEvent
            Inherits EventArgs

            Private eventRow As AppointmentsRow
            Private eventAction As DataRowAction

            Public Sub New(ByVal row As AppointmentsRow, ByVal action As DataRowAction)
                MyBase.New()
                Me.eventRow = row
                Me.eventAction = action
            End Sub

            Public ReadOnly Property Row() As AppointmentsRow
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

        ''' <summary>
        ''' Handler signature for all four typed row events on AppointmentsDataTable.
        ''' </summary>
        Public Delegate Sub AppointmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentsRowChangeEvent)

    End Class

#End Region

End Namespace
