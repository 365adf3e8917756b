' A typed DataSet with a single table, Users, that has three columns: UserID, UserFullName and
' AccessLevelID. The nested types give it typed rows, row-change event arguments and a delegate
' for those events. InitClass and InitClassBase build the schema when an instance is created.
' InitVars re-points the cached table and column fields by name after the schema is rebuilt some
' other way: by Clone, by XML reading, by deserialization, or by removing a table. The
' serialization paths, XML through ReadXmlSerializable and binary or XML through the protected
' constructor, rebuild the Users table first and then call InitVars so the typed accessors reach
' the live objects.
Namespace MPBF

<System.Serializable()>  _
Public Class dpPractitionerListDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the table named "Users" in MyBase.Tables. It is only valid after
    ''' InitVars or InitClassBase, and it becomes Nothing once InitVars runs with no such table
    ''' present.
    ''' </summary>
    Private tableUsers As UsersDataTable

    ''' <summary>
    ''' Backs the overridden SchemaSerializationMode property. The default IncludeSchema makes
    ''' serialization carry the schema along with the data.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema


    ''' <summary>
    ''' Content visibility lets designer serialization write the table's contents through this
    ''' property, while Tables and Relations below are hidden.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Users() As UsersDataTable
        Get
            Return Me.tableUsers
        End Get
    End Property

    ''' <summary>
    ''' Everything runs between BeginInit and EndInit. The CollectionChanged handlers are attached
    ''' only after InitClass has added the Users table, so later removals of tables or relations
    ''' re-bind the cached field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Plain stored value. Other code reads it when deciding whether schema travels with the
    ''' serialized form.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from designer serialization; only the typed Users property carries table content.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Hidden for the same reason as Tables; the schema defines no relations.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the base property and only adds a designer default of True.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Builds only the name, the namespace and the Users table with its columns. The extended
    ''' properties added by InitClass are not set here.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone copies the schema into a new instance of this type. InitVars then points the
    ''' clone's cached fields at the clone's own table and columns.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dpPractitionerListDataSet = CType(MyBase.Clone, dpPractitionerListDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False from this and the next two members tells designer serialization to skip
    ''' Tables, Relations and Users as separate properties.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeUsers() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' In IncludeSchema mode the instance is reset and the stream is read into a plain DataSet. Its
    ''' Users table is replaced by a typed one, dataset settings are copied, and everything is
    ''' merged in. Otherwise the existing schema is kept, extended properties are cleared and the
    ''' data is read into it.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            ' If the stream has no Users table, none is added. InitVars then leaves tableUsers as
            ' Nothing.
            If (Not (ds.Tables("Users")) Is Nothing) Then
                ' The copying constructor brings only the name and table settings. The columns and
                ' rows arrive through the Merge below, with MissingSchemaAction.Add creating the
                ' columns on the typed table.
                Me.Tables.Add(New UsersDataTable(ds.Tables("Users")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Set before Merge, so constraints read from the stream apply while rows are merged.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values overwrite existing ones. After Reset the
            ' table is empty anyway.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs after Merge so the column fields find the merged columns by name.
            Me.InitVars()
        Else
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes the full schema to an in-memory stream and parses it back as an XmlSchema.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required; otherwise the reader would start at the end of what was just
        ' written and find nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Re-binds both the table field and that table's column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by the name "Users". Any table with that name must be a UsersDataTable,
    ''' or the CType fails.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableUsers = CType(MyBase.Tables("Users"), UsersDataTable)
        ' The binary-deserialization constructor passes False because UsersDataTable's own
        ' serialization constructor has already called its InitVars.
        If (initTable = True) Then
            If (Not (Me.tableUsers) Is Nothing) Then
                Me.tableUsers.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Remove triggers a re-bind. Add and Refresh actions are ignored, so removing Users
    ''' leaves tableUsers as Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a throwaway instance, adds its complete schema to xs, and returns a complex type
    ''' whose sequence holds one wildcard element in this dataset's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpPractitionerListDataSet = New dpPractitionerListDataSet()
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
    ''' Passing False for the base constructor's last argument stops the base from building a
    ''' schema, so this constructor builds it. In the binary format the base has already restored
    ''' tables and columns, so only the field binding and the handlers remain.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML form stores the schema as a string under the key "XmlSchema"; the rows are read
        ' separately below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Mirrors ReadXmlSerializable but reads only the schema: a typed Users table is
        ' substituted, settings are copied, and the schema-only DataSet is merged in.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Users")) Is Nothing) Then
                Me.Tables.Add(New UsersDataTable(ds.Tables("Users")))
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
            ' Without an included schema, the stored schema text is applied directly onto this
            ' instance.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the rows only after the schema exists, so they land in the typed table.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub


    ''' <summary>
    ''' Builds the schema and then attaches string metadata for other code to read.
    ''' ExtendedProperties.Add throws on a duplicate key, so this must run only once per instance.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        MyBase.ExtendedProperties.Add("DataAdapterName", "dpPractitionerListDataAdapter")
        MyBase.ExtendedProperties.Add("BigImage", " ")
        MyBase.ExtendedProperties.Add("SmallImage", " ")
        MyBase.ExtendedProperties.Add("Image", " ")
        MyBase.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2014")
        MyBase.ExtendedProperties.Add("DataSetName", "dpPractitionerListDataSet")
        MyBase.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpPractitionerListDataAdapter")
        MyBase.ExtendedProperties.Add("ObjectName", "dpPractitionerList")
        MyBase.ExtendedProperties.Add("ObjectDescription", "dpPractitionerList")
        MyBase.ExtendedProperties.Add("ObjectType", "DataProvider")
        MyBase.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        MyBase.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        MyBase.ExtendedProperties.Add("DataChangeFrequency", "AlmostNever")
        MyBase.ExtendedProperties.Add("CachePriority", "Medium")
        MyBase.ExtendedProperties.Add("DefaultBusinessComponent", "Users")
        MyBase.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        MyBase.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        MyBase.ExtendedProperties.Add("Deklarit.LowCardinality", "False")

    End Sub

    ''' <summary>
    ''' Creating UsersDataTable through its public constructor also creates its three columns before
    ''' the table is added.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "dpPractitionerListDataSet"
        Me.Namespace = "http://www.tempuri.org/dpPractitionerList"
        Me.tableUsers = New UsersDataTable()
        MyBase.Tables.Add(Me.tableUsers)
    End Sub

    ''' <summary>
    ''' Typed table whose column fields are set either by InitClass, when the table is built fresh,
    ''' or by InitVars, by name, after clone or deserialization.
    ''' </summary>
    <System.Serializable()>  _
    Public Class UsersDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These become Nothing after InitVars if a column with the matching name is missing.
        ''' </summary>
        Private columnUserID As System.Data.DataColumn
        Private columnUserFullName As System.Data.DataColumn
        Private columnAccessLevelID As System.Data.DataColumn

        ''' <summary>
        ''' TableName is set before InitClass so the table already carries its name when the columns
        ''' are added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Users"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only the name and table-level settings from table, which must belong to a
        ''' DataSet; no columns are created. Case sensitivity, locale and namespace are copied only
        ''' when they differ from the owning dataset's, so otherwise the new table keeps following
        ''' its eventual dataset.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their string form, i.e. culture names, rather than by
            ' reference.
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

        ''' <summary>
        ''' Mirrors Rows.Count, including rows marked Deleted but not yet accepted; it is hidden
        ''' from property browsers.
        ''' </summary>
        <System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always succeeds because NewRowFromBuilder makes every row a UsersRow. An index
        ''' out of range throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As UsersRow
            Get
                Return CType(Me.Rows(index), UsersRow)
            End Get
        End Property

        ''' <summary>
        ''' Each of the four events is raised by the matching override at the bottom of this class,
        ''' after the base handler runs.
        ''' </summary>
        Public Event UsersRowChanged As UsersRowChangeEventHandler

        Public Event UsersRowChanging As UsersRowChangeEventHandler

        Public Event UsersRowDeleted As UsersRowChangeEventHandler

        Public Event UsersRowDeleting As UsersRowChangeEventHandler

        ''' <summary>
        ''' Enumerates the raw Rows collection, so callers get DataRow objects that can be cast to
        ''' UsersRow.
        ''' </summary>
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Like the dataset's Clone, it re-binds column fields to the cloned table's columns.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As UsersDataTable = CType(MyBase.Clone, UsersDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewUsersRow on this table; DataRowCollection.Add throws for a row
        ''' already in a table.
        ''' </summary>
        Public Overloads Sub AddUsersRow(ByVal row As UsersRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast cannot fail. The returned row is
        ''' detached until added.
        ''' </summary>
        Public Function NewUsersRow() As UsersRow
            Return CType(Me.NewRow, UsersRow)
        End Function

        ''' <summary>
        ''' Factory hook that makes every row this table creates, including those from Merge and
        ''' ReadXml, a UsersRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New UsersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(UsersRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted, so no
        ''' deletion is left to commit later.
        ''' </summary>
        Public Overloads Sub RemoveUsersRow(ByVal row As UsersRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table for schema export. It adds the dataset's full schema to xs and
        ''' returns a sequence of any number of XML Schema elements followed by one required
        ''' diffgram element. Fixed attributes name the dataset namespace and the table type.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dpPractitionerListDataSet = New dpPractitionerListDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' A minimum of 0 with Decimal.MaxValue as the maximum stands for an unbounded count of
            ' schema elements.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "UsersDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores columns and rows, so only the column fields need re-binding.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property UserIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property

        Public ReadOnly Property UserFullNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnUserFullName
            End Get
        End Property

        Public ReadOnly Property AccessLevelIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAccessLevelID
            End Get
        End Property

        ''' <summary>
        ''' Array order must match the column order set in InitClass. For example, AddUsersRow(7,
        ''' "Ann", 3) yields UserID 7, UserFullName "Ann" and AccessLevelID 3. The values are set
        ''' before the row joins the table, so it is added already filled.
        ''' </summary>
        Public Overloads Function AddUsersRow(ByVal userID As Integer, ByVal userFullName As String, ByVal accessLevelID As Integer) As UsersRow
            Dim rowUsersRow As UsersRow = CType(Me.NewRow, UsersRow)
            Dim columnValuesArray() As Object = New Object() {userID, userFullName, accessLevelID}
            rowUsersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowUsersRow)
            Return rowUsersRow
        End Function

        ''' <summary>
        ''' Looks up by exact column name; each field becomes Nothing if its column is absent.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnUserFullName = MyBase.Columns("UserFullName")
            Me.columnAccessLevelID = MyBase.Columns("AccessLevelID")
        End Sub

        ''' <summary>
        ''' Creates the three columns in the fixed order AddUsersRow relies on. DefaultValue DBNull
        ''' makes every new row start null. The "AllowDBNulls" strings are metadata only;
        ''' DataColumn.AllowDBNull is left at its default.
        ''' </summary>
        Public Sub InitClass()
            ' The empty string means no computed expression; Element mapping writes the value as a
            ' child element in XML.
            Me.columnUserID = New System.Data.DataColumn("UserID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnUserID.Caption = "User ID"
            Me.columnUserID.DefaultValue = System.Convert.DBNull
            Me.columnUserID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnUserID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnUserID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnUserID.ExtendedProperties.Add("IsKey", "false")
            Me.columnUserID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnUserID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnUserID.ExtendedProperties.Add("Description", "User ID")
            Me.columnUserID.ExtendedProperties.Add("Length", "9")
            Me.columnUserID.ExtendedProperties.Add("Decimals", "0")
            Me.columnUserID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnUserID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnUserID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnUserID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnUserID.ExtendedProperties.Add("Deklarit.InternalName", "UserID")
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnUserFullName = New System.Data.DataColumn("UserFullName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnUserFullName.Caption = "User Full Name"
            ' DataColumn enforces MaxLength, so storing a name longer than 100 characters throws.
            Me.columnUserFullName.MaxLength = 100
            Me.columnUserFullName.DefaultValue = System.Convert.DBNull
            Me.columnUserFullName.ExtendedProperties.Add("IsKey", "false")
            Me.columnUserFullName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnUserFullName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnUserFullName.ExtendedProperties.Add("Description", "User Full Name")
            Me.columnUserFullName.ExtendedProperties.Add("Length", "100")
            Me.columnUserFullName.ExtendedProperties.Add("Decimals", "0")
            Me.columnUserFullName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnUserFullName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnUserFullName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnUserFullName.ExtendedProperties.Add("Deklarit.InternalName", "UserFullName")
            MyBase.Columns.Add(Me.columnUserFullName)
            Me.columnAccessLevelID = New System.Data.DataColumn("AccessLevelID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAccessLevelID.Caption = "Access Level ID"
            Me.columnAccessLevelID.DefaultValue = System.Convert.DBNull
            Me.columnAccessLevelID.ExtendedProperties.Add("IsKey", "true")
            Me.columnAccessLevelID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAccessLevelID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAccessLevelID.ExtendedProperties.Add("Description", "Access Level ID")
            Me.columnAccessLevelID.ExtendedProperties.Add("Length", "9")
            Me.columnAccessLevelID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAccessLevelID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAccessLevelID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAccessLevelID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAccessLevelID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAccessLevelID.ExtendedProperties.Add("Deklarit.InternalName", "AccessLevelID")
            MyBase.Columns.Add(Me.columnAccessLevelID)
            ' Table-level metadata for other code; nothing here sorts rows by the AccessLevelID
            ' named in OrderAttributes.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpPractitionerList")
            Me.ExtendedProperties.Add("Description", "Users")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "AccessLevelID")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")

        End Sub

        ''' <summary>
        ''' The base event fires first, then the typed one. The cast holds because this table only
        ''' creates UsersRow instances.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent UsersRowChanged(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent UsersRowChanging(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent UsersRowDeleted(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent UsersRowDeleting(Me, New UsersRowChangeEvent(CType(e.Row, UsersRow), e.Action))
        End Sub

    End Class

    ''' <summary>
    ''' Typed row whose properties read and write cells through the column fields of its
    ''' UsersDataTable.
    ''' </summary>
    Public Class UsersRow
        Inherits System.Data.DataRow

        Private tableUsers As UsersDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table, which the builder has already set, so each accessor can
            ' reach the column objects.
            Me.tableUsers = CType(Me.Table, UsersDataTable)
        End Sub

        ''' <summary>
        ''' A null cell holds DBNull, which cannot be cast to Integer. The InvalidCastException is
        ''' rethrown as StrongTypingException, so callers should check IsUserIDNull first.
        ''' </summary>
        Public Property UserID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value UserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableUsers.UserIDColumn) = value
            End Set
        End Property

        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserIDColumn)
        End Function

        Public Sub SetUserIDNull()
            ' Storing DBNull is how a cell is made null; IsUserIDNull then returns True.
            Me(Me.tableUsers.UserIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull rule as UserID: VB refuses to cast DBNull to String, so a null name throws
        ''' StrongTypingException rather than returning Nothing.
        ''' </summary>
        Public Property UserFullName() As String
            Get
                Try
                    Return CType(Me(Me.tableUsers.UserFullNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value UserFullName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableUsers.UserFullNameColumn) = value
            End Set
        End Property

        Public Function IsUserFullNameNull() As Boolean
            Return Me.IsNull(Me.tableUsers.UserFullNameColumn)
        End Function

        Public Sub SetUserFullNameNull()
            Me(Me.tableUsers.UserFullNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as UserID: check IsAccessLevelIDNull before reading, since a null cell
        ''' throws.
        ''' </summary>
        Public Property AccessLevelID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableUsers.AccessLevelIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AccessLevelID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableUsers.AccessLevelIDColumn) = value
            End Set
        End Property

        Public Function IsAccessLevelIDNull() As Boolean
            Return Me.IsNull(Me.tableUsers.AccessLevelIDColumn)
        End Function

        Public Sub SetAccessLevelIDNull()
            Me(Me.tableUsers.AccessLevelIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the affected typed row and the DataRowAction taken from the base event arguments.
    ''' </summary>
    Public Class UsersRowChangeEvent
        Inherits EventArgs

        Private eventRow As UsersRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As UsersRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As UsersRow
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
    ''' Signature for the four typed row events raised by UsersDataTable.
    ''' </summary>
    Public Delegate Sub UsersRowChangeEventHandler(ByVal sender As Object, ByVal e As UsersRowChangeEvent)

End Class

End Namespace
