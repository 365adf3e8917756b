' Defines a typed ADO.NET DataSet holding one table of insurance types, where each row has an
' auto-numbered integer ID and a required name of up to 50 characters. The constructor builds this
' fixed schema and stores the table in a private field. InitVars rebinds that field, and the
' table's own column fields, by name after cloning, deserialization, XML reads or table removal,
' so accessors never point at stale objects. Rows come from the table's NewRow path as typed
' InsuranceTypeRow objects. The table re-raises the standard row events as typed events carrying
' the row and its action.
Imports System.Runtime.Serialization

Namespace MPBF
<System.Serializable()> _
Public Class InsuranceTypeDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the single typed table. Every typed accessor goes through it, so it must
    ''' be rebound by InitVars whenever the Tables collection is rebuilt or changed.
    ''' </summary>
    Private tableInsuranceType As InsuranceTypeDataTable

    ''' <summary>
    ''' Backs the overridden SchemaSerializationMode. IncludeSchema by default, so serialized output
    ''' carries the schema unless a caller switches it.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property InsuranceType() As InsuranceTypeDataTable
        Get
            Return Me.tableInsuranceType
        End Get
    End Property

    ''' <summary>
    ''' BeginInit/EndInit bracket the schema build. The handlers are attached after InitClass, so
    ''' adding the initial table does not reach SchemaChanged, which only reacts to removals anyway.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections. Any removal from Tables or Relations triggers
        ' InitVars, so the cached table field is rebound or becomes Nothing instead of pointing at
        ' a detached table.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to mark the collection Hidden for designer serialization. It returns the same
    ''' base collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Shadowed to declare a designer default of True. Reads and writes pass straight to the base
    ''' property.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints()  As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds only the fixed name, namespace and table. It skips the descriptive extended
    ''' properties that InitClass adds.
    ''' </summary>
    Protected overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As System.Data.DataSet
        ' The clone is cast to this type. InitVars then binds its cached field, and its table's
        ' column fields, to the clone's own table, looked up by name.
        Dim cln As InsuranceTypeDataSet = CType(MyBase.Clone,  InsuranceTypeDataSet)
        cln.InitVars
        return cln
    End Function

    ''' <summary>
    ''' Tables, Relations and the InsuranceType table are excluded from designer serialization
    ''' because the constructor always recreates them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function

    Private Function ShouldSerializeInsuranceType() As Boolean
        Return false
    End Function

    ''' <summary>
    ''' Two paths depend on whether the incoming XML carries a schema. With IncludeSchema,
    ''' everything is cleared and the typed table is rebuilt from what was read. Otherwise the data
    ''' is read into the schema this instance already has.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties the dataset first, so adding the rebuilt InsuranceType table below
            ' cannot collide with an existing one of the same name.
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ' Reading into a plain DataSet first lets the schema and data be inspected before they
            ' are attached to the typed structure.
            ds.ReadXml(reader)
            If (Not (ds.Tables("InsuranceType")  Is Nothing)) Then
                ' The copy constructor carries only table-level settings and no columns. The
                ' columns and rows arrive in the Merge below, which adds missing schema items. If
                ' the XML has no InsuranceType table, no typed table is added and InitVars leaves
                ' the cached field as Nothing.
                Me.Tables.Add(New InsuranceTypeDataTable(ds.Tables("InsuranceType") ))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings over columns, constraints and rows into
            ' the typed table. InitVars must follow it, because only then do the named columns
            ' exist to bind.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Clears extended properties before reading, so properties from the XML replace rather
            ' than duplicate the ones set at construction.
            Me.ExtendedProperties.Clear
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Serializes the current schema into memory and parses it back as an XmlSchema object.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream. Without this the reader would start at the end of the written schema
        ' and read nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' The parameterless form always rebinds the table's column fields too.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. If no such table exists, the cast yields Nothing and the
        ' typed accessors return Nothing.
        Me.tableInsuranceType = CType(Me.Tables("InsuranceType"),InsuranceTypeDataTable)
        ' Passing False skips the table's own InitVars. This is used when the table has already
        ' bound its columns, such as after binary deserialization, where the table's serialization
        ' constructor calls InitVars itself.
        If (initTable = true) Then
            If (Not (Me.tableInsuranceType) Is Nothing) Then
                Me.tableInsuranceType.InitVars
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only removals matter. An addition cannot make the cached reference point at a detached
    ''' table.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    ''' <summary>
    ''' Adds this dataset's full schema to the caller's schema set. It returns a complex type whose
    ''' content is a single wildcard element in the dataset's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As InsuranceTypeDataSet = New InsuranceTypeDataSet
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' The base constructor is told not to construct the schema. This constructor then rebuilds it
    ''' according to the serialization format and mode.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' In binary format the base has already restored the tables, so only the cached field is
        ' rebound and the handlers reattached. The early Return skips the XML-schema path below.
        If (MyClass.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' For XML-format serialization the schema travels as a string under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Mirrors ReadXmlSerializable. With IncludeSchema a typed table shell is built from the
        ' parsed schema and merged, so the cached field binds to a real InsuranceTypeDataTable.
        If (MyClass.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("InsuranceType")  Is Nothing)) Then
                Me.Tables.Add(New InsuranceTypeDataTable(ds.Tables("InsuranceType") ))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized row data. It must come after the schema is in place, since the rows
        ' need existing columns.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Builds the schema, then records descriptive metadata as extended properties. None of this
    ''' file's logic reads these values back.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "InsuranceTypeDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2003")
        Me.ExtendedProperties.Add("DataSetName", "InsuranceTypeDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IInsuranceTypeDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "InsuranceType")
        Me.ExtendedProperties.Add("ObjectDescription", "InsuranceType")
        Me.ExtendedProperties.Add("ObjectType", "BusinessComponent")
        Me.ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.BELBENIA.SQL")
        Me.ExtendedProperties.Add("DataChangeFrequency", "AlmostNever")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    Private Sub InitClassBase()
        Me.DataSetName = "InsuranceTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/InsuranceType"
        ' The table constructor runs its own InitClass. The table is therefore complete with
        ' columns and key before it joins the dataset.
        Me.tableInsuranceType = New InsuranceTypeDataTable()
        MyBase.Tables.Add(Me.tableInsuranceType)
    End Sub

    ''' <summary>
    ''' Typed table for insurance types. It wraps row access, creation, lookup and events so callers
    ''' get InsuranceTypeRow objects instead of plain DataRows.
    ''' </summary>
    <System.Serializable()> _
    Public Class InsuranceTypeDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields are filled by InitClass on construction, or by InitVars when the columns
        ''' already exist, for example after cloning or deserialization.
        ''' </summary>
        Private columnInsuranceTypeID As System.Data.DataColumn

        Private columnInsuranceType As System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "InsuranceType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from a table that must belong to a DataSet, since its
        ''' DataSet is read here. If it does not, the comparisons throw. CaseSensitive, Locale and
        ''' Namespace are set only where they differ from that DataSet's, so otherwise the table
        ''' inherits from the dataset it joins. Columns are not copied here.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name strings, not by object identity.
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

        <System.ComponentModel.Browsable(false)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes the Rows collection directly. An index outside 0 to Count-1 throws from that
        ''' collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As InsuranceTypeRow
            Get
                Return CType(Me.Rows(index),InsuranceTypeRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the underlying rows. Items come back typed as Object, and each is an
        ''' InsuranceTypeRow because NewRowFromBuilder creates only that type.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            ' As with the dataset clone, InitVars binds the clone's column fields to its own
            ' columns by name.
            Dim cln As InsuranceTypeDataTable = CType(MyBase.Clone, InsuranceTypeDataTable)
            cln.InitVars
            Return cln
        End Function

        Public Event InsuranceTypeRowChanged As InsuranceTypeRowChangeEventHandler

        Public Event InsuranceTypeRowChanging As InsuranceTypeRowChangeEventHandler

        Public Event InsuranceTypeRowDeleted As InsuranceTypeRowChangeEventHandler

        Public Event InsuranceTypeRowDeleting As InsuranceTypeRowChangeEventHandler

        ''' <summary>
        ''' Adding a row whose InsuranceType was never set fails the non-null rule, because that
        ''' column defaults to DBNull.
        ''' </summary>
        Public Overloads Sub AddInsuranceTypeRow(ByVal row As InsuranceTypeRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function NewInsuranceTypeRow() As InsuranceTypeRow
            ' NewRow goes through NewRowFromBuilder, which makes the cast always succeed for rows
            ' this table creates.
            Return CType(Me.NewRow,InsuranceTypeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New InsuranceTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(InsuranceTypeRow)
        End Function

        Public Overloads Sub RemoveInsuranceTypeRow(ByVal row As InsuranceTypeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds the table's XML schema type for serialization. It allows any number of
        ''' XSD-namespace elements, then requires one diffgram element. The fixed namespace and
        ''' tableTypeName attributes identify which typed table the content belongs to.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As InsuranceTypeDataSet = New InsuranceTypeDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue here expresses an unbounded maximum occurrence count.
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
            attribute2.FixedValue = "InsuranceTypeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores the columns from serialized data, and InitVars then binds the column
        ''' fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property InsuranceTypeIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnInsuranceTypeID
            End Get
        End Property

        Public ReadOnly Property InsuranceTypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnInsuranceType
            End Get
        End Property

        ''' <summary>
        ''' Only the name is set. The ID is filled by auto-increment, so the first row added gets
        ''' -1, the next -2, and so on, until real keys replace them.
        ''' </summary>
        Public Overloads Function AddInsuranceTypeRow(ByVal insuranceType As String) As InsuranceTypeRow
            Dim rowInsuranceTypeRow As InsuranceTypeRow = CType(Me.NewRow,InsuranceTypeRow)
            rowInsuranceTypeRow("InsuranceType") = insuranceType
            Me.Rows.Add(rowInsuranceTypeRow)
            Return rowInsuranceTypeRow
        End Function

        Public Function FindByInsuranceTypeID(ByVal insuranceTypeID As Integer) As InsuranceTypeRow
            ' Rows.Find works on the primary key, which InitClass sets to the ID column. It
            ' returns Nothing when no row has that ID.
            Return CType(Me.Rows.Find(New Object() {insuranceTypeID}),InsuranceTypeRow)
        End Function

        ''' <summary>
        ''' Binds by column name. If a column is missing, the field becomes Nothing and the matching
        ''' typed property fails on use.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnInsuranceTypeID = MyBase.Columns("InsuranceTypeID")
            Me.columnInsuranceType = MyBase.Columns("InsuranceType")
        End Sub

        Public Sub InitClass()
            ' The ID is non-null, unique and auto-numbered with seed -1 and step -1. Locally
            ' created rows therefore get negative IDs (-1, -2, -3...), which stay clear of
            ' positive keys loaded from a data source.
            Me.columnInsuranceTypeID = New System.Data.DataColumn("InsuranceTypeID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnInsuranceTypeID.AllowDBNull = false
            Me.columnInsuranceTypeID.Caption = "Insurance Type ID"
            Me.columnInsuranceTypeID.Unique = true
            Me.columnInsuranceTypeID.AutoIncrement = true
            Me.columnInsuranceTypeID.AutoIncrementSeed = -1
            Me.columnInsuranceTypeID.AutoIncrementStep = -1
            ' These extended properties describe the column to consumers outside this file. They
            ' do not affect DataColumn behaviour.
            Me.columnInsuranceTypeID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("IsKey", "true")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("Description", "Insurance Type ID")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnInsuranceTypeID.ExtendedProperties.Add("Deklarit.InternalName", "InsuranceTypeID")
            Me.Columns.Add(Me.columnInsuranceTypeID)
            Me.columnInsuranceType = New System.Data.DataColumn("InsuranceType", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnInsuranceType.AllowDBNull = false
            Me.columnInsuranceType.Caption = "Insurance Type"
            ' MaxLength 50 makes the table reject longer names. A 51-character value throws on
            ' assignment.
            Me.columnInsuranceType.MaxLength = 50
            ' A DBNull default with AllowDBNull false means every new row must be given a name
            ' before it is added to the table.
            Me.columnInsuranceType.DefaultValue = System.Convert.DBNull
            Me.columnInsuranceType.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnInsuranceType.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnInsuranceType.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnInsuranceType.ExtendedProperties.Add("IsKey", "false")
            Me.columnInsuranceType.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnInsuranceType.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnInsuranceType.ExtendedProperties.Add("Description", "Insurance Type")
            Me.columnInsuranceType.ExtendedProperties.Add("Length", "50")
            Me.columnInsuranceType.ExtendedProperties.Add("Decimals", "0")
            Me.columnInsuranceType.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnInsuranceType.ExtendedProperties.Add("IsInReader", "true")
            Me.columnInsuranceType.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnInsuranceType.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnInsuranceType.ExtendedProperties.Add("Deklarit.InternalName", "InsuranceType")
            Me.Columns.Add(Me.columnInsuranceType)
            ' Making the ID the primary key is what lets FindByInsuranceTypeID and Rows.Find work.
            Me.PrimaryKey = New System.Data.DataColumn(){Me.columnInsuranceTypeID}
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "InsuranceType")
            Me.ExtendedProperties.Add("Description", "InsuranceType")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        ''' <summary>
        ''' The base handler runs first, so standard RowChanged subscribers see the change before
        ''' typed subscribers. The typed event is raised only when its backing delegate has
        ''' handlers, which avoids building event args for nobody.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.InsuranceTypeRowChangedEvent) Is Nothing) Then
                RaiseEvent InsuranceTypeRowChanged(Me, New InsuranceTypeRowChangeEvent(CType(e.Row,InsuranceTypeRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same order as OnRowChanged, raised before the change is applied, so a typed handler that
        ''' throws can stop it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.InsuranceTypeRowChangingEvent) Is Nothing) Then
                RaiseEvent InsuranceTypeRowChanging(Me, New InsuranceTypeRowChangeEvent(CType(e.Row,InsuranceTypeRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs after a row is deleted and forwards the row with its action to typed subscribers.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.InsuranceTypeRowDeletedEvent) Is Nothing) Then
                RaiseEvent InsuranceTypeRowDeleted(Me, New InsuranceTypeRowChangeEvent(CType(e.Row,InsuranceTypeRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before deletion. As with the other events, the row is cast to InsuranceTypeRow,
        ''' which holds for rows this table creates.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.InsuranceTypeRowDeletingEvent) Is Nothing) Then
                RaiseEvent InsuranceTypeRowDeleting(Me, New InsuranceTypeRowChangeEvent(CType(e.Row,InsuranceTypeRow), e.Action))
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Typed row whose properties read and write through the owning table's column fields.
    ''' </summary>
    Public Class InsuranceTypeRow
        Inherits System.Data.DataRow

        Private tableInsuranceType As InsuranceTypeDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so each property reaches its column without a name lookup.
            Me.tableInsuranceType = CType(Me.Table,InsuranceTypeDataTable)
        End Sub

        Public Property InsuranceTypeID() As Integer
            Get
                ' No DBNull handling here. A null ID would surface as the cast's own exception,
                ' unlike the InsuranceType getter below.
                Return CType(Me(Me.tableInsuranceType.InsuranceTypeIDColumn),Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableInsuranceType.InsuranceTypeIDColumn) = value
            End Set
        End Property

        Public Function IsInsuranceTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableInsuranceType.InsuranceTypeIDColumn)
        End Function

        Public Property InsuranceType() As String
            Get
                ' Converts a failed cast, which happens when the value is DBNull, into a
                ' StrongTypingException that names the field.
                Try
                    Return CType(Me(Me.tableInsuranceType.InsuranceTypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value InsuranceType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableInsuranceType.InsuranceTypeColumn) = value
            End Set
        End Property

        Public Function IsInsuranceTypeNull() As Boolean
            Return Me.IsNull(Me.tableInsuranceType.InsuranceTypeColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull directly. The column's AllowDBNull false rule still applies to the row
        ''' once the change is committed to the table.
        ''' </summary>
        Public Sub SetInsuranceTypeNull()
            Me(Me.tableInsuranceType.InsuranceTypeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events, holding the affected row and the DataRowAction reported
    ''' by the base event.
    ''' </summary>
    Public Class InsuranceTypeRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As InsuranceTypeRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As InsuranceTypeRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As InsuranceTypeRow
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
    ''' Signature shared by all four typed row events on InsuranceTypeDataTable.
    ''' </summary>
    Public Delegate Sub InsuranceTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As InsuranceTypeRowChangeEvent)

End Class
End Namespace
