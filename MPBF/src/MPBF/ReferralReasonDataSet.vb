' Defines a strongly typed DataSet holding one table of referral reasons, each row keyed by a
' Guid, with an optional abbreviation of up to 10 characters and an optional reason text of up to
' 100. The outer dataset builds its table in InitClassBase and keeps the typed field
' tableReferralReason bound to the matching entry of Tables through InitVars. It rebinds that
' field after cloning, after XML reads, after deserialization and when a table is removed. The
' nested table defines the columns, builds typed rows through NewRowFromBuilder and re-raises the
' base row events as typed events. Rows read and write through the table's cached column fields,
' so those fields must be bound before any row property is used.
Namespace MPBF
    <System.Serializable()> _
    Public Class ReferralReasonDataSet
        Inherits System.Data.DataSet

        ''' <summary>
        ''' Typed handle on the "ReferralReason" entry of the base Tables collection; it is only
        ''' correct while InitVars has run since the last change to that collection.
        ''' </summary>
        Private tableReferralReason As ReferralReasonDataTable

        ''' <summary>
        ''' Starts as IncludeSchema, so serialized output carries the full schema unless a caller
        ''' switches to ExcludeSchema.
        ''' </summary>
        Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

        <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property ReferralReason() As ReferralReasonDataTable
            Get
                ' Returns the cached field rather than looking up Tables by name, so it yields
                ' Nothing if the table was removed and SchemaChanged rebound the field.
                Return Me.tableReferralReason
            End Get
        End Property

        Public Sub New()
            ' BeginInit and EndInit bracket the schema build so the base dataset treats table
            ' creation as one initialization step.
            Me.BeginInit()
            Me.InitClass()
            ' Handlers are attached after InitClass, so adding the table during construction does
            ' not trigger SchemaChanged.
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit()
        End Sub

        Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
            Get
                Return Me._schemaSerializationMode
            End Get
            Set(value As System.Data.SchemaSerializationMode)
                Me._schemaSerializationMode = value
            End Set
        End Property

        <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
            Get
                ' Shadowed only to carry the Hidden designer attribute; it returns the same
                ' collection as the base.
                Return MyBase.Tables
            End Get
        End Property

        <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
            Get
                Return MyBase.Relations
            End Get
        End Property

        <System.ComponentModel.DefaultValueAttribute(True)> _
        Public Shadows Property EnforceConstraints() As Boolean
            Get
                ' The DefaultValue(True) attribute tells designers that True needs no persisting;
                ' reads and writes go straight to the base property.
                Return MyBase.EnforceConstraints
            End Get
            Set(value As Boolean)
                MyBase.EnforceConstraints = value
            End Set
        End Property

        ''' <summary>
        ''' Called by the base when it needs the typed schema rebuilt; it recreates the table
        ''' without re-adding the extended properties set in InitClass.
        ''' </summary>
        Protected Overrides Sub InitializeDerivedDataSet()
            Me.BeginInit()
            Me.InitClassBase()
            Me.EndInit()
        End Sub

        Public Overrides Function Clone() As System.Data.DataSet
            ' The base clone copies schema but leaves tableReferralReason on the clone pointing at
            ' nothing useful, so InitVars rebinds it to the clone's own table and columns.
            Dim cln As ReferralReasonDataSet = CType(MyBase.Clone(), ReferralReasonDataSet)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function ShouldSerializeTables() As Boolean
            ' Returning False keeps designers from writing Tables and Relations out as code, since
            ' the constructor already rebuilds them.
            Return False
        End Function

        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return False
        End Function

        Private Function ShouldSerializeReferralReason() As Boolean
            ' Found by name by designer tooling, the False result keeps the ReferralReason
            ' property from being persisted.
            Return False
        End Function

        Protected Overrides Sub ReadXmlSerializable(reader As System.Xml.XmlReader)
            ' The reader's content decides the path: full schema in the stream, or data only,
            ' relying on the schema this class already has.
            If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                ' Reset drops the existing table, so the typed table added below is the only one
                ' named "ReferralReason".
                Me.Reset()
                Dim ds As System.Data.DataSet = New System.Data.DataSet()
                ' Reading into a plain DataSet first exposes the incoming schema and settings
                ' without disturbing this instance.
                ds.ReadXml(reader)
                If (Not (ds.Tables("ReferralReason")) Is Nothing) Then
                    ' The copy constructor copies only table-level settings; its columns and rows
                    ' arrive with the Merge below.
                    MyBase.Tables.Add(New ReferralReasonDataTable(ds.Tables("ReferralReason")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' MissingSchemaAction.Add lets the merge add the incoming columns to the empty
                ' typed table and copy the rows, while the False keeps changes visible as changes.
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                ' Rebinds the dataset field and the table's column fields, since the table object
                ' and its columns were just replaced.
                Me.InitVars()
            Else
                ' In data-only mode the existing schema is kept, but its extended properties are
                ' cleared before ReadXml so they are not duplicated or left stale.
                Me.ExtendedProperties.Clear()
                Me.ReadXml(reader)
                Me.InitVars()
            End If
        End Sub

        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
            ' The writer is created without an encoding argument, so it uses its default, and the
            ' schema is written into memory.
            Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
            ' Rewinds the stream to the start; otherwise XmlSchema.Read would begin at the end and
            ' find nothing.
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
        End Function

        Friend Overloads Sub InitVars()
            ' Shorthand that also rebinds the table's column fields.
            Me.InitVars(True)
        End Sub

        Friend Overloads Sub InitVars(initTable As Boolean)
            ' CType of a missing table gives Nothing, so the field is cleared instead of left
            ' pointing at a removed table.
            Me.tableReferralReason = CType(MyBase.Tables("ReferralReason"), ReferralReasonDataTable)
            ' Callers pass False when the table has already bound its own columns, as the table's
            ' serialization constructor does.
            If (initTable = True) Then
                If (Not (Me.tableReferralReason) Is Nothing) Then
                    Me.tableReferralReason.InitVars()
                End If
            End If
        End Sub

        Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
            ' Only removals are handled, since adding a table or relation cannot make the cached
            ' field point at a table outside the collection.
            If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
                Me.InitVars()
            End If
        End Sub

        ''' <summary>
        ''' Builds a complex type whose content is any element in this dataset's namespace, and
        ''' registers the dataset's full schema in xs so that element can be resolved.
        ''' </summary>
        Public Shared Function GetTypedDataSetSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            ' A fresh instance supplies the schema and namespace, so the result is independent of
            ' any existing data.
            Dim ds As ReferralReasonDataSet = New ReferralReasonDataSet()
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = ds.Namespace
            sequence.Items.Add(any1)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The False passed to the base makes this constructor, not the base, responsible for
        ''' rebuilding the typed schema.
        ''' </summary>
        Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context, False)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler
            Dim strSchema As String
            If (Me.IsBinarySerialized(info, context) = True) Then
                ' In binary format the tables come from the base deserialization, and each table's
                ' own serialization constructor already bound its columns, so only the dataset
                ' field is rebound.
                Me.InitVars(False)
                Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Else
                ' In XML format the schema travels as a string under the "XmlSchema" key and must
                ' be applied before the data is loaded.
                strSchema = CStr(info.GetValue("XmlSchema", GetType(String)))
                If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                    ' This mirrors ReadXmlSerializable: read the schema into a scratch DataSet,
                    ' add an empty typed table, copy the settings and merge to pull in the
                    ' columns.
                    Dim ds As System.Data.DataSet = New System.Data.DataSet()
                    ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
                    If (Not (ds.Tables("ReferralReason")) Is Nothing) Then
                        MyBase.Tables.Add(New ReferralReasonDataTable(ds.Tables("ReferralReason")))
                    End If
                    Me.DataSetName = ds.DataSetName
                    Me.Prefix = ds.Prefix
                    Me.Namespace = ds.Namespace
                    Me.Locale = ds.Locale
                    Me.CaseSensitive = ds.CaseSensitive
                    Me.EnforceConstraints = ds.EnforceConstraints
                    Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                    Me.InitVars()
                Else
                    ' Without an embedded schema the stored string is read straight into this
                    ' instance.
                    Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
                End If
                ' Loads the row data only after the schema exists, since the data needs matching
                ' tables and columns.
                Me.GetSerializationData(info, context)
                ' As in the public constructor, handlers are attached last so the schema build
                ' does not trigger SchemaChanged.
                schemaChangedHandler = AddressOf Me.SchemaChanged
                AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
            End If
        End Sub

        Private Sub InitClass()
            Me.InitClassBase()
            ' These entries are descriptive strings carried with the dataset; they are written
            ' into the XML schema as extra properties and do not change how the data behaves.
            Me.ExtendedProperties.Add("DataAdapterName", "ReferralReasonDataAdapter")
            Me.ExtendedProperties.Add("BigImage", " ")
            Me.ExtendedProperties.Add("SmallImage", " ")
            Me.ExtendedProperties.Add("Image", " ")
            Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2033")
            Me.ExtendedProperties.Add("DataSetName", "ReferralReasonDataSet")
            Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IReferralReasonDataAdapter")
            Me.ExtendedProperties.Add("ObjectName", "ReferralReason")
            Me.ExtendedProperties.Add("ObjectDescription", "ReferralReason")
            Me.ExtendedProperties.Add("ObjectType", "BusinessComponent")
            Me.ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
            Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
            Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
            Me.ExtendedProperties.Add("CachePriority", "Medium")
            Me.ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
            Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
            Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
        End Sub

        Private Sub InitClassBase()
            ' DataSetName and Namespace set here are what GetSchemaSerializable and the schema
            ' provider methods report.
            Me.DataSetName = "ReferralReasonDataSet"
            Me.Namespace = "http://www.tempuri.org/ReferralReason"
            ' The table is created before being added, so its columns and primary key already
            ' exist when it joins the dataset.
            Me.tableReferralReason = New ReferralReasonDataTable()
            MyBase.Tables.Add(Me.tableReferralReason)
        End Sub

        ''' <summary>
        ''' Implementing IEnumerable lets callers loop over the table directly; each item is a row
        ''' from the Rows collection.
        ''' </summary>
        <System.Serializable()> _
        Public Class ReferralReasonDataTable
            Inherits System.Data.DataTable
            Implements System.Collections.IEnumerable

            ''' <summary>
            ''' Cached column references used by the row accessors; InitVars refreshes them whenever
            ''' the table's columns may have been replaced.
            ''' </summary>
            Private columnReferralReasonGUID As System.Data.DataColumn

            Private columnReferralReasonAbbreviation As System.Data.DataColumn

            Private columnReferralReason As System.Data.DataColumn

            Public Sub New()
                MyBase.New()
                ' TableName is set before InitClass so the table already carries the name that the
                ' dataset looks up in InitVars.
                Me.TableName = "ReferralReason"
                Me.BeginInit()
                Me.InitClass()
                Me.EndInit()
            End Sub

            ''' <summary>
            ''' Used when rebuilding from a plain table read from XML or a serialized schema; this
            ''' creates an empty table with no columns.
            ''' </summary>
            Friend Sub New(table As System.Data.DataTable)
                MyBase.New(table.TableName)
                ' A setting is copied only when it differs from the source's own dataset, so in
                ' other cases the new table follows the dataset it joins. For example, if both
                ' source table and source dataset have the same locale, no explicit locale is set
                ' here.
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                    Me.Locale = table.Locale
                End If
                If (table.Namespace <> table.DataSet.Namespace) Then
                    Me.Namespace = table.Namespace
                End If
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
                Me.DisplayExpression = table.DisplayExpression
            End Sub

            Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
                ' The base restores the columns from the serialized data, so InitVars only needs
                ' to find them by name.
                MyBase.New(info, context)
                Me.InitVars()
            End Sub

            ''' <summary>
            ''' Browsable(False) hides this shortcut for Rows.Count from property grids.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property

            Public ReadOnly Property ReferralReasonGUIDColumn() As System.Data.DataColumn
                Get
                    Return Me.columnReferralReasonGUID
                End Get
            End Property

            Public ReadOnly Property ReferralReasonAbbreviationColumn() As System.Data.DataColumn
                Get
                    Return Me.columnReferralReasonAbbreviation
                End Get
            End Property

            Public ReadOnly Property ReferralReasonColumn() As System.Data.DataColumn
                Get
                    Return Me.columnReferralReason
                End Get
            End Property

            Default Public ReadOnly Property Item(index As Integer) As ReferralReasonRow
                Get
                    ' Indexes Rows directly, so an out-of-range index fails as it would on Rows.
                    Return CType(Me.Rows(index), ReferralReasonRow)
                End Get
            End Property

            Public Event ReferralReasonRowChanged As ReferralReasonRowChangeEventHandler

            Public Event ReferralReasonRowChanging As ReferralReasonRowChangeEventHandler

            Public Event ReferralReasonRowDeleted As ReferralReasonRowChangeEventHandler

            Public Event ReferralReasonRowDeleting As ReferralReasonRowChangeEventHandler

            Public Overloads Sub AddReferralReasonRow(row As ReferralReasonRow)
                ' Adds a row built by the caller; the duplicate-key and null-key checks happen
                ' inside Rows.Add.
                Me.Rows.Add(row)
            End Sub

            Public Overloads Function AddReferralReasonRow(referralReasonAbbreviation As String, referralReason As String) As ReferralReasonRow
                ' NewRow goes through NewRowFromBuilder, so the row already has a fresh Guid key
                ' and only the two text columns need values.
                Dim rowReferralReasonRow As ReferralReasonRow = CType(Me.NewRow, ReferralReasonRow)
                ' The values pass through the column checks, so text longer than the MaxLength set
                ' in InitClass is rejected before the row is added.
                rowReferralReasonRow("ReferralReasonAbbreviation") = referralReasonAbbreviation
                rowReferralReasonRow("ReferralReason") = referralReason
                Me.Rows.Add(rowReferralReasonRow)
                Return rowReferralReasonRow
            End Function

            Public Function NewReferralReasonRow() As ReferralReasonRow
                Return CType(Me.NewRow, ReferralReasonRow)
            End Function

            Public Function FindByReferralReasonGUID(referralReasonGUID As System.Guid) As ReferralReasonRow
                ' Looks up by the single-column primary key set in InitClass; a missing key gives
                ' Nothing.
                Return CType(Me.Rows.Find(New Object() {referralReasonGUID}), ReferralReasonRow)
            End Function

            Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function

            Public Overrides Function Clone() As System.Data.DataTable
                ' The base clone builds a new instance of this type with the schema copied, and
                ' InitVars then points the column fields at the clone's own columns.
                Dim cln As ReferralReasonDataTable = CType(MyBase.Clone, ReferralReasonDataTable)
                cln.InitVars()
                Return cln
            End Function

            Protected Overrides Function NewRowFromBuilder(builder As System.Data.DataRowBuilder) As System.Data.DataRow
                ' Every row this table creates is a ReferralReasonRow, which is what makes the
                ' CType casts in Item and the event handlers hold.
                Return New ReferralReasonRow(builder)
            End Function

            Protected Overrides Function GetRowType() As System.Type
                Return GetType(ReferralReasonRow)
            End Function

            Public Sub RemoveReferralReasonRow(row As ReferralReasonRow)
                Me.Rows.Remove(row)
            End Sub

            Friend Sub InitVars()
                ' Looks columns up by name, so renaming a column in InitClass without updating
                ' these names would leave the fields as Nothing.
                Me.columnReferralReasonGUID = MyBase.Columns("ReferralReasonGUID")
                Me.columnReferralReasonAbbreviation = MyBase.Columns("ReferralReasonAbbreviation")
                Me.columnReferralReason = MyBase.Columns("ReferralReason")
            End Sub

            Public Sub InitClass()
                ' The key column: non-null, unique, and defaulting to Guid.Empty, though each
                ' row's constructor replaces that default with a new Guid.
                Me.columnReferralReasonGUID = New System.Data.DataColumn("ReferralReasonGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
                Me.columnReferralReasonGUID.AllowDBNull = False
                Me.columnReferralReasonGUID.Caption = "Referral Reason GUID"
                Me.columnReferralReasonGUID.Unique = True
                Me.columnReferralReasonGUID.DefaultValue = System.Guid.Empty
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("AutoGenerated", "true")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("IsKey", "true")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("ReadOnly", "false")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("DeklaritType", "guid")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Description", "Referral Reason GUID")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Length", "32")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Decimals", "0")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("AllowDBNulls", "false")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("IsInReader", "true")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnReferralReasonGUID.ExtendedProperties.Add("Deklarit.InternalName", "ReferralReasonGUID")
                MyBase.Columns.Add(Me.columnReferralReasonGUID)
                ' MaxLength 10 and MaxLength 100 below limit the length of stored strings; the
                ' "Length" extended property is only descriptive metadata.
                Me.columnReferralReasonAbbreviation = New System.Data.DataColumn("ReferralReasonAbbreviation", GetType(System.String), "", System.Data.MappingType.Element)
                Me.columnReferralReasonAbbreviation.AllowDBNull = True
                Me.columnReferralReasonAbbreviation.Caption = "Referral Reason Abbreviation"
                Me.columnReferralReasonAbbreviation.MaxLength = 10
                ' The DBNull default leaves the column null until set, which is why the row getter
                ' must handle DBNull.
                Me.columnReferralReasonAbbreviation.DefaultValue = Convert.DBNull
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("IsKey", "false")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("ReadOnly", "false")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Description", "Referral Reason Abbreviation")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Length", "10")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Decimals", "0")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("IsInReader", "true")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnReferralReasonAbbreviation.ExtendedProperties.Add("Deklarit.InternalName", "ReferralReasonAbbreviation")
                MyBase.Columns.Add(Me.columnReferralReasonAbbreviation)
                Me.columnReferralReason = New System.Data.DataColumn("ReferralReason", GetType(System.String), "", System.Data.MappingType.Element)
                Me.columnReferralReason.AllowDBNull = True
                Me.columnReferralReason.Caption = "Referral Reason"
                Me.columnReferralReason.MaxLength = 100
                Me.columnReferralReason.DefaultValue = Convert.DBNull
                Me.columnReferralReason.ExtendedProperties.Add("Deklarit.IsDescription", "false")
                Me.columnReferralReason.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
                Me.columnReferralReason.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
                Me.columnReferralReason.ExtendedProperties.Add("IsKey", "false")
                Me.columnReferralReason.ExtendedProperties.Add("ReadOnly", "false")
                Me.columnReferralReason.ExtendedProperties.Add("DeklaritType", "svchar")
                Me.columnReferralReason.ExtendedProperties.Add("Description", "Referral Reason")
                Me.columnReferralReason.ExtendedProperties.Add("Length", "100")
                Me.columnReferralReason.ExtendedProperties.Add("Decimals", "0")
                Me.columnReferralReason.ExtendedProperties.Add("AllowDBNulls", "true")
                Me.columnReferralReason.ExtendedProperties.Add("IsInReader", "true")
                Me.columnReferralReason.ExtendedProperties.Add("Deklarit.Casing", "default")
                Me.columnReferralReason.ExtendedProperties.Add("Deklarit.IsPassword", "false")
                Me.columnReferralReason.ExtendedProperties.Add("Deklarit.InternalName", "ReferralReason")
                MyBase.Columns.Add(Me.columnReferralReason)
                ' The primary key is set after all three columns are added, because it needs the
                ' key column to belong to this table.
                Me.PrimaryKey = New System.Data.DataColumn() {Me.columnReferralReasonGUID}
                ' Table-level descriptive metadata; like the column entries it is carried in the
                ' schema but does not change behaviour here.
                Me.ExtendedProperties.Add("ParentLvl", "")
                Me.ExtendedProperties.Add("LevelName", "ReferralReason")
                Me.ExtendedProperties.Add("Description", "ReferralReason")
                Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
                Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
                Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
                Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
            End Sub

            Protected Overrides Sub OnRowChanged(e As System.Data.DataRowChangeEventArgs)
                ' The base handler runs first so ordinary DataTable subscribers are notified
                ' before the typed event.
                MyBase.OnRowChanged(e)
                ' The hidden backing field of the event is Nothing when there are no subscribers,
                ' so the wrapper object is only built when someone listens.
                If (Not (Me.ReferralReasonRowChangedEvent) Is Nothing) Then
                    RaiseEvent ReferralReasonRowChanged(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
                End If
            End Sub

            Protected Overrides Sub OnRowChanging(e As System.Data.DataRowChangeEventArgs)
                MyBase.OnRowChanging(e)
                ' Raised before the change is applied, so a handler that throws here can stop the
                ' change.
                If (Not (Me.ReferralReasonRowChangingEvent) Is Nothing) Then
                    RaiseEvent ReferralReasonRowChanging(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
                End If
            End Sub

            Protected Overrides Sub OnRowDeleted(e As System.Data.DataRowChangeEventArgs)
                MyBase.OnRowDeleted(e)
                If (Not (Me.ReferralReasonRowDeletedEvent) Is Nothing) Then
                    RaiseEvent ReferralReasonRowDeleted(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
                End If
            End Sub

            Protected Overrides Sub OnRowDeleting(e As System.Data.DataRowChangeEventArgs)
                MyBase.OnRowDeleting(e)
                ' Raised before the delete; e.Row is still the live row at this point.
                If (Not (Me.ReferralReasonRowDeletingEvent) Is Nothing) Then
                    RaiseEvent ReferralReasonRowDeleting(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
                End If
            End Sub

            ''' <summary>
            ''' Builds the schema type for the table alone: any XML Schema content, zero or more
            ''' times, followed by one diffgram element, with fixed attributes naming the namespace
            ''' and table type.
            ''' </summary>
            Public Shared Function GetTypedTableSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
                Dim ds As ReferralReasonDataSet = New ReferralReasonDataSet()
                xs.Add(ds.GetSchemaSerializable)
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                ' Decimal.MaxValue is how XmlSchemaAny expresses an unbounded maximum.
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                ' MinOccurs 1 makes the diffgram element required after the schema content.
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute1.Name = "namespace"
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute2.Name = "tableTypeName"
                attribute2.FixedValue = "ReferralReasonDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                Return type
            End Function
        End Class

        Public Class ReferralReasonRow
            Inherits System.Data.DataRow

            ''' <summary>
            ''' Cached at construction from Me.Table, so every accessor reaches its columns without
            ''' a cast.
            ''' </summary>
            Private tableReferralReason As ReferralReasonDataTable

            Friend Sub New(rb As System.Data.DataRowBuilder)
                MyBase.New(rb)
                Me.tableReferralReason = CType(Me.Table, ReferralReasonDataTable)
                ' Each new row gets a fresh key at once, so rows made by NewReferralReasonRow or
                ' AddReferralReasonRow satisfy the unique, non-null key without the caller setting
                ' one.
                Me.ReferralReasonGUID = System.Guid.NewGuid
            End Sub

            Public Property ReferralReasonGUID() As System.Guid
                Get
                    ' The key column does not allow nulls, so this cast only fails if the row is
                    ' read before the key is set.
                    Return CType(Me(Me.tableReferralReason.ReferralReasonGUIDColumn), System.Guid)
                End Get
                Set(value As System.Guid)
                    Me(Me.tableReferralReason.ReferralReasonGUIDColumn) = value
                End Set
            End Property

            Public Function IsReferralReasonGUIDNull() As Boolean
                Return Me.IsNull(Me.tableReferralReason.ReferralReasonGUIDColumn)
            End Function

            Public Property ReferralReasonAbbreviation() As String
                Get
                    Try
                        ' A DBNull value makes the cast throw InvalidCastException, which is
                        ' turned into a StrongTypingException; callers should check
                        ' IsReferralReasonAbbreviationNull first.
                        Return CType(Me(Me.tableReferralReason.ReferralReasonAbbreviationColumn), String)
                    Catch e As System.InvalidCastException
                        Throw New System.Data.StrongTypingException("Cannot get value ReferralReasonAbbreviation because it is DBNull.", e)
                    End Try
                End Get
                Set(value As String)
                    ' Setting Nothing goes through the column's own null handling; use
                    ' SetReferralReasonAbbreviationNull for an explicit database null.
                    Me(Me.tableReferralReason.ReferralReasonAbbreviationColumn) = value
                End Set
            End Property

            Public Function IsReferralReasonAbbreviationNull() As Boolean
                Return Me.IsNull(Me.tableReferralReason.ReferralReasonAbbreviationColumn)
            End Function

            Public Sub SetReferralReasonAbbreviationNull()
                Me(Me.tableReferralReason.ReferralReasonAbbreviationColumn) = Convert.DBNull
            End Sub

            Public Property ReferralReason() As String
                Get
                    Try
                        ' Same DBNull rule as the abbreviation: test IsReferralReasonNull before
                        ' reading.
                        Return CType(Me(Me.tableReferralReason.ReferralReasonColumn), String)
                    Catch e As System.InvalidCastException
                        Throw New System.Data.StrongTypingException("Cannot get value ReferralReason because it is DBNull.", e)
                    End Try
                End Get
                Set(value As String)
                    Me(Me.tableReferralReason.ReferralReasonColumn) = value
                End Set
            End Property

            Public Function IsReferralReasonNull() As Boolean
                Return Me.IsNull(Me.tableReferralReason.ReferralReasonColumn)
            End Function

            Public Sub SetReferralReasonNull()
                ' Writes DBNull directly, which the column allows because AllowDBNull is True.
                Me(Me.tableReferralReason.ReferralReasonColumn) = Convert.DBNull
            End Sub
        End Class

        ''' <summary>
        ''' Argument object for the four typed row events, pairing the typed row with the action
        ''' from the base event.
        ''' </summary>
        Public Class ReferralReasonRowChangeEvent
            Inherits System.EventArgs

            Private eventRow As ReferralReasonRow

            Private eventAction As System.Data.DataRowAction

            ''' <summary>
            ''' Built by the table's event overrides from the base event's row, cast to the typed
            ''' row, and its action.
            ''' </summary>
            Public Sub New(row As ReferralReasonRow, action As System.Data.DataRowAction)
                MyBase.New()
                Me.eventRow = row
                Me.eventAction = action
            End Sub

            Public ReadOnly Property Row() As ReferralReasonRow
                Get
                    Return Me.eventRow
                End Get
            End Property

            Public ReadOnly Property Action() As System.Data.DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Signature shared by all four typed row events on the table.
        ''' </summary>
        Public Delegate Sub ReferralReasonRowChangeEventHandler(sender As Object, e As ReferralReasonRowChangeEvent)

    End Class

End Namespace
