' Holds a typed ADO.NET DataSet that nests food groups over food categories, foods and serving
' sizes, and keeps one strongly typed field per table in step with the underlying Tables
' collection. Construction, cloning, XML reading and deserialization all rebuild the tables first
' and then call InitVars, so the typed fields and cached columns point at the live tables.
' InitClassBase defines the schema: four typed tables joined by three nested parent-child
' relations keyed on FoodID, FoodCategoryID and FoodGroupID. The nested ServeSizeDataTable exposes
' typed row access, column accessors and a lookup by ServeSizeID.
Option Strict Off
Option Explicit On

Namespace MPBF
    <System.Serializable()> _
Partial Public Class FoodAnalysisDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached typed references to the four tables; InitVars refreshes them from Tables by name, so
    ''' a missing table leaves its field Nothing.
    ''' </summary>
    Private tableServeSize As ServeSizeDataTable
    Private tableFood As FoodDataTable
    Private tableFoodCategory As FoodCategoryDataTable
    Private tableFoodGroups As FoodGroupsDataTable
    ''' <summary>
    ''' Starts at IncludeSchema, so a new instance embeds its schema when serialized unless a caller
    ''' changes this property.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ServeSize() As ServeSizeDataTable
        Get
            Return Me.tableServeSize
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Food() As FoodDataTable
        Get
            Return Me.tableFood
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FoodCategory() As FoodCategoryDataTable
        Get
            Return Me.tableFoodCategory
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FoodGroups() As FoodGroupsDataTable
        Get
            Return Me.tableFoodGroups
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build; the schema-change handler is attached only
    ''' after InitClass, so adding the four tables and three relations during setup does not trigger
    ''' it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections; SchemaChanged reacts only to removals, so adding a
        ' table or relation later does not re-cache the typed fields.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base property only to mark True as its default value; reads and writes go
    ''' straight to the base DataSet.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds only the tables and relations through InitClassBase, leaving out the extended
    ''' properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type, and InitVars then
    ''' re-reads the typed fields from that copy's own Tables collection, so they do not refer to
    ''' this instance's tables.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As FoodAnalysisDataSet = CType(MyBase.Clone, FoodAnalysisDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False for the collections and for each typed table keeps designer code generation
    ''' from writing them out; the schema is rebuilt at run time by InitClassBase instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeServeSize() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeFood() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeFoodCategory() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeFoodGroups() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' When the XML carries a schema, the current content is discarded and rebuilt from it;
    ''' otherwise the XML is read into the schema this instance already has.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            ' The XML goes into a plain DataSet first, then each table found there is wrapped in
            ' its typed class, so the typed tables carry the incoming table names and properties.
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            ' Each table is added only if the XML contains it, so a document with just Food and
            ' FoodGroups yields two typed tables, and InitVars leaves the ServeSize and
            ' FoodCategory fields Nothing.
            If (Not (ds.Tables("ServeSize")) Is Nothing) Then
                Me.Tables.Add(New ServeSizeDataTable(ds.Tables("ServeSize")))
            End If
            If (Not (ds.Tables("Food")) Is Nothing) Then
                Me.Tables.Add(New FoodDataTable(ds.Tables("Food")))
            End If
            If (Not (ds.Tables("FoodCategory")) Is Nothing) Then
                Me.Tables.Add(New FoodCategoryDataTable(ds.Tables("FoodCategory")))
            End If
            If (Not (ds.Tables("FoodGroups")) Is Nothing) Then
                Me.Tables.Add(New FoodGroupsDataTable(ds.Tables("FoodGroups")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add copies the columns and rows of the plain DataSet
            ' into the typed tables, which were created without columns.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Extended properties are cleared so that ReadXml does not fail adding a key that
            ' already exists in the collection.
            Me.ExtendedProperties.Clear()
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes this DataSet's schema to an in-memory stream and parses it back as an XmlSchema
    ''' object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream must be rewound to the start, or the reader would begin at the end of the
        ' written schema and find nothing to parse.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Shorthand for refreshing the table fields together with each table's cached columns.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' CType yields Nothing when no table has that name, but throws if a table with that name
    ''' exists and is not the matching typed class.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableServeSize = CType(Me.Tables("ServeSize"), ServeSizeDataTable)
        Me.tableFood = CType(Me.Tables("Food"), FoodDataTable)
        Me.tableFoodCategory = CType(Me.Tables("FoodCategory"), FoodCategoryDataTable)
        Me.tableFoodGroups = CType(Me.Tables("FoodGroups"), FoodGroupsDataTable)
        ' When initTable is False only the table fields are refreshed and the tables' column
        ' fields stay as they were.
        If (initTable = True) Then
            If (Not (Me.tableServeSize) Is Nothing) Then
                Me.tableServeSize.InitVars()
            End If
            If (Not (Me.tableFood) Is Nothing) Then
                Me.tableFood.InitVars()
            End If
            If (Not (Me.tableFoodCategory) Is Nothing) Then
                Me.tableFoodCategory.InitVars()
            End If
            If (Not (Me.tableFoodGroups) Is Nothing) Then
                Me.tableFoodGroups.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removing a table or relation re-caches all typed fields, so a removed table's field becomes
    ''' Nothing and is not used afterwards.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Creates a fresh instance only to add its schema to the given set, then returns a complex
    ''' type whose content is any element in this DataSet's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As FoodAnalysisDataSet = New FoodAnalysisDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Passing False as the third argument stops the base constructor from building the DataSet
    ''' itself; this constructor rebuilds it from either the binary or the XML form.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                      ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In binary form the base constructor has already restored tables and rows, so only the
        ' typed table fields are re-cached and the handlers attached.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
        Else
            ' In XML form the schema arrives as one string stored under the XmlSchema key, and it
            ' is read before the data.
            Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
            If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As DataSet = New DataSet()
                Dim dsSchemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
                ' A Nothing resolver keeps the schema reader from fetching any external resources
                ' that the schema text refers to.
                dsSchemaReader.XmlResolver = Nothing
                ds.ReadXmlSchema(dsSchemaReader)
                If (Not (ds.Tables("ServeSize")) Is Nothing) Then
                    Me.Tables.Add(New ServeSizeDataTable(ds.Tables("ServeSize")))
                End If
                If (Not (ds.Tables("Food")) Is Nothing) Then
                    Me.Tables.Add(New FoodDataTable(ds.Tables("Food")))
                End If
                If (Not (ds.Tables("FoodCategory")) Is Nothing) Then
                    Me.Tables.Add(New FoodCategoryDataTable(ds.Tables("FoodCategory")))
                End If
                If (Not (ds.Tables("FoodGroups")) Is Nothing) Then
                    Me.Tables.Add(New FoodGroupsDataTable(ds.Tables("FoodGroups")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' As in ReadXmlSerializable, Merge fills the empty typed tables with the columns
                ' read from the schema string.
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                Me.InitVars()
            Else
                Dim schemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
                schemaReader.XmlResolver = Nothing
                Me.ReadXmlSchema(schemaReader)
            End If
            ' Loads the serialized rows only after the schema exists, since the data has to fit
            ' the columns just built.
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End If
    End Sub

    ''' <summary>
    ''' Builds the schema and then adds metadata entries; adding a key twice to ExtendedProperties
    ''' throws, so this runs once per instance.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "FoodAnalysisDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2018")
        Me.ExtendedProperties.Add("DataSetName", "FoodAnalysisDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IFoodAnalysisDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "FoodAnalysis")
        Me.ExtendedProperties.Add("ObjectDescription", "FoodAnalysis")
        Me.ExtendedProperties.Add("ObjectType", "BusinessComponent")
        Me.ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' Tables must be added before the relations, because each relation finds its columns by table
    ''' and column name.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "FoodAnalysisDataSet"
        Me.Namespace = "http://www.tempuri.org/FoodAnalysis"
        Me.tableServeSize = New ServeSizeDataTable()
        Me.Tables.Add(Me.tableServeSize)
        Me.tableFood = New FoodDataTable()
        Me.Tables.Add(Me.tableFood)
        Me.tableFoodCategory = New FoodCategoryDataTable()
        Me.Tables.Add(Me.tableFoodCategory)
        Me.tableFoodGroups = New FoodGroupsDataTable()
        Me.Tables.Add(Me.tableFoodGroups)
        ' For example, a FoodGroups row with FoodGroupID G1 parents FoodCategory rows whose
        ' FoodGroupID is G1, each of those parents Food rows with a matching FoodCategoryID, and
        ' each Food row parents ServeSize rows with the same FoodID.
        Me.Relations.Add("Food_ServeSize", New DataColumn() {Me.Tables("Food").Columns("FoodID")}, New DataColumn() {Me.Tables("ServeSize").Columns("FoodID")})
        ' Nested relations write child rows inside their parent's XML element, and by default
        ' Relations.Add also creates a foreign key constraint on the child column and a unique
        ' constraint on the parent column.
        Me.Relations("Food_ServeSize").Nested = True
        Me.Relations.Add("FoodCategory_Food", New DataColumn() {Me.Tables("FoodCategory").Columns("FoodCategoryID")}, New DataColumn() {Me.Tables("Food").Columns("FoodCategoryID")})
        Me.Relations("FoodCategory_Food").Nested = True
        Me.Relations.Add("FoodGroups_FoodCategory", New DataColumn() {Me.Tables("FoodGroups").Columns("FoodGroupID")}, New DataColumn() {Me.Tables("FoodCategory").Columns("FoodGroupID")})
        Me.Relations("FoodGroups_FoodCategory").Nested = True
    End Sub

#Region "Tables of FoodAnalysis"
    <System.Serializable()> _
    Partial Public Class ServeSizeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

#Region "Fields"
        ''' <summary>
        ''' Column references cached by InitVars so the typed accessors do not need a lookup by name
        ''' on each call.
        ''' </summary>
        Private columnFoodGroupID As DataColumn
        Private columnFoodCategoryID As DataColumn
        Private columnFoodID As DataColumn
        Private columnServeSizeID As DataColumn
        Private columnMeasure As DataColumn
        Private columnGramWeight As DataColumn
#End Region

#Region "Public Constructors"
        ''' <summary>
        '''Constructor
        ''' </summary>
        Public Sub New()
            ' The table name is set before InitClass so the table is already named when it joins a
            ' DataSet.
            MyBase.New()
            Me.TableName = "ServeSize"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings from an untyped table; the table must belong to a
        ''' DataSet, because its settings are compared with that DataSet's. Columns and rows are not
        ''' copied here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            ' CaseSensitive, Locale and Namespace are copied only when they differ from the source
            ' DataSet's values, so a matching value is left to follow the containing DataSet.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then _
                        Me.CaseSensitive = table.CaseSensitive

            ' Locales are compared by their culture names, so two distinct CultureInfo objects
            ' with the same name count as equal.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then _
                        Me.Locale = table.Locale

            If (table.Namespace <> table.DataSet.Namespace) Then _
                        Me.Namespace = table.Namespace

            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

#End Region

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes into Rows and casts the result, so an out-of-range index throws from the Rows
        ''' collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ServeSizeRow
            Get
                Return CType(Me.Rows(index), ServeSizeRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the underlying DataRow objects, each of which is a ServeSizeRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator

        End Function

        ''' <summary>
        ''' Re-caches the column fields on the clone so they refer to its own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ServeSizeDataTable = CType(MyBase.Clone, ServeSizeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddServeSizeRow(ByVal row As ServeSizeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a ServeSizeRow; it has the
        ''' table's schema but is not in Rows until added.
        ''' </summary>
        Public Function NewServeSizeRow() As ServeSizeRow
            Return CType(Me.NewRow, ServeSizeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ServeSizeRow(builder)
        End Function

        ''' <summary>
        ''' Lets the base DataTable create arrays of ServeSizeRow, for example for Select results.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ServeSizeRow)
        End Function

        Public Sub RemoveServeSizeRow(ByVal row As ServeSizeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Adds the DataSet's full schema to the set and describes this table as any XSD content
        ''' (zero or more) followed by a diffgram element, with fixed attributes naming the
        ''' namespace and the table type.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As FoodAnalysisDataSet = New FoodAnalysisDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ServeSizeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

#Region " Serialization Constructor "
        ''' <summary>
        ''' The base constructor restores columns and rows, and InitVars then caches the restored
        ''' columns.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
#End Region

#Region "Public Properties"
        Public ReadOnly Property FoodGroupIDColumn() As DataColumn
            Get
                Return columnFoodGroupID
            End Get
        End Property

        Public ReadOnly Property FoodCategoryIDColumn() As DataColumn
            Get
                Return columnFoodCategoryID
            End Get
        End Property

        Public ReadOnly Property FoodIDColumn() As DataColumn
            Get
                Return columnFoodID
            End Get
        End Property

        Public ReadOnly Property ServeSizeIDColumn() As DataColumn
            Get
                Return columnServeSizeID
            End Get
        End Property

        Public ReadOnly Property MeasureColumn() As DataColumn
            Get
                Return columnMeasure
            End Get
        End Property

        Public ReadOnly Property GramWeightColumn() As DataColumn
            Get
                Return columnGramWeight
            End Get
        End Property

#End Region

#Region "Row Events"
        Public Event ServeSizeRowChanged As ServeSizeRowChangeEventHandler
        Public Event ServeSizeRowChanging As ServeSizeRowChangeEventHandler
        Public Event ServeSizeRowDeleted As ServeSizeRowChangeEventHandler
        Public Event ServeSizeRowDeleting As ServeSizeRowChangeEventHandler
#End Region

#Region "Adding required rows "
        ''' <summary>
        ''' Sets only FoodID, Measure and GramWeight; the other columns keep their defaults. When
        ''' constraints are enforced, the FoodID must match an existing Food row because of the
        ''' Food_ServeSize relation.
        ''' </summary>
        Public Function AddServeSizeRow(ByVal foodID As String, _
                                        ByVal measure As String, _
                                        ByVal gramWeight As Decimal) As ServeSizeRow
            Dim rowServeSizeRow As ServeSizeRow = CType(Me.NewRow, ServeSizeRow)
            rowServeSizeRow.Item("FoodID") = foodID
            rowServeSizeRow.Item("Measure") = measure
            rowServeSizeRow.Item("GramWeight") = gramWeight
            Me.Rows.Add(rowServeSizeRow)
            Return rowServeSizeRow
        End Function

        ''' <summary>
        ''' Rows.Find searches on the primary key and throws if the table has none; for example
        ''' FindByServeSizeID(3) searches for the key {3} and returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByServeSizeID(ByVal serveSizeID As Integer) As ServeSizeRow
            Return CType(Me.Rows.Find(New Object() {serveSizeID}), ServeSizeRow)
        End Function

#End Region

        ''' <summary>
        ''' Looks up each column by name, so a column absent from the table leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnFoodGroupID = MyBase.Columns("FoodGroupID")
            Me.columnFoodCategoryID = MyBase.Columns("FoodCategoryID")
            Me.columnFoodID = MyBase.Columns("FoodID")
            Me.columnServeSizeID = MyBase.Columns("ServeSizeID")
            Me.columnMeasure = MyBase.Columns("Measure")
            Me.columnGramWeight = MyBase.Columns("GramWeight")
        End Sub
    End Class
#End Region 'Tables of FoodAnalysis

   End Class 'class FoodAnalysisDataSet

End Namespace
