' Defines a typed DataSet whose single table, GeneralLedger, holds twelve fixed columns of GUIDs,
' an amount, dates, integers, a notes string and a flag, together with the nested typed table,
' row, event-args and delegate types. The public constructor runs InitClass, which calls
' InitClassBase. InitClassBase creates a GeneralLedgerDataTable, whose own constructor builds the
' columns and caches each one in a field. Rows come from the table's NewRowFromBuilder as
' GeneralLedgerRow, which keeps a reference to its table and reads or writes every value through
' those cached column fields. Two pieces of cached state must therefore stay bound to the live
' objects: the dataset's table field and the table's column fields. Clone, both deserialization
' paths, XML reads and table removal all rebind them through InitVars, and a row can only be
' created once its table's columns are bound.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml
Imports DevExpress.Xpo
Imports MPLicense

Namespace MPBF

''' <summary>
''' Is a wrapper for a strongly typed datasource.
''' </summary>
<Serializable()>
Public Class dpPaymentSummaryDataSet
    Inherits DataSet


    ''' <summary>
    ''' Kept in step with Tables by InitVars, and Nothing while no GeneralLedger table is present.
    ''' </summary>
    Private tableGeneralLedger As GeneralLedgerDataTable
    ''' <summary>
    ''' Schema is included by default, so serialized data carries its own table definition.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Public constructor. BeginInit and EndInit wrap the whole setup, so the set is in its
    ''' initializing state while InitClass adds the table and the dataset-level metadata, and the
    ''' removal handlers exist only once that table is in place.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass has added the table. They only react to
        ' removals.
        Dim schemaChangedHandler As New CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        ' The table and relation collections share one handler. This class creates no relations,
        ' but removing a relation added later would still trigger a full InitVars rebind, because
        ' the handler checks only the action and not which collection raised it.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Serialization constructor. Passing False asks the base constructor not to build the schema
    ''' itself, which leaves this constructor to choose between the binary path and the XML path and
    ''' to attach the typed table where needed.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, _
            ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' IsBinarySerialized reports whether the data was written in the binary remoting format
        ' rather than as XML strings stored in the SerializationInfo.
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' On the binary path the base constructor has already restored the tables. Only the
            ' table field is rebound here, because the table's own serialization constructor binds
            ' its columns.
            Me.InitVars(False)
            ' As in the public constructor, the handlers are attached only after the field is
            ' bound, so only removals made after deserialization cause a rebind.
            Dim schemaChangedHandler As New CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Else
            ' On the XML path the schema travels as one string under the "XmlSchema" key. GetValue
            ' throws if that key is missing, so data produced by any other writer must include it.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
            ' The mode stored with the data decides how the schema text is used. With
            ' IncludeSchema it is parsed into a scratch DataSet first, so the typed table can be
            ' built from it before anything reaches this set.
            If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
                Dim ds As System.Data.DataSet = New System.Data.DataSet()
                Dim schemaReader As New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
                ' With no resolver, the reader does not fetch external resources referenced from
                ' the schema text.
                schemaReader.XmlResolver = Nothing
                ' The scratch set receives only the schema, so it carries no rows into the Merge
                ' below. The row data is supplied later by GetSerializationData.
                ds.ReadXmlSchema(schemaReader)
                ' Only table-level settings are copied here. The columns and rows arrive through
                ' the Merge below. Adding the typed table first lets Merge fill it, so the rows
                ' come back as GeneralLedgerRow.
                If (Not (ds.Tables("GeneralLedger")) Is Nothing) Then
                    Me.Tables.Add(New dpPaymentSummaryDataSet.GeneralLedgerDataTable(ds.Tables("GeneralLedger")))
                End If
                ' This constructor never runs InitClass, so the name, prefix, namespace, locale,
                ' case sensitivity and constraint setting all come from the incoming schema rather
                ' than from InitClassBase.
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' With MissingSchemaAction.Add, any table in the scratch set other than
                ' GeneralLedger is added to this set as a plain DataTable, and columns the typed
                ' table lacks are created on it.
                Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
                ' Column fields can only be bound once Merge has created the columns.
                Me.InitVars()
            Else
                ' ExcludeSchema path: the schema text is read straight into this set instead of
                ' going through a scratch set, with external resolution disabled in the same way
                ' as above.
                Dim schemaReader As New XmlTextReader(New System.IO.StringReader(strSchema))
                schemaReader.XmlResolver = Nothing
                Me.ReadXmlSchema(schemaReader)
            End If
            ' Row data is read only after the schema is in place, so it lands in the typed table.
            Me.GetSerializationData(info, context)
            ' Attaching the handlers only at this point means no rebind runs while the schema and
            ' data above are loaded.
            AddHandler MyBase.Tables.CollectionChanged, New CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler Me.Relations.CollectionChanged, New CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        End If
    End Sub

    ''' <summary>
    ''' Content visibility lets the designer persist what the table contains rather than the
    ''' reference. The getter returns the cached field and does not look the table up by name.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GeneralLedger() As GeneralLedgerDataTable
        Get
            Return Me.tableGeneralLedger
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes go only through this class's own field and not the base storage, so the
    ''' getter returns whatever was last set here.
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
    ''' Shadowed only to attach Hidden, so the designer does not persist the collection. The getter
    ''' returns the base collection unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same as Tables: Hidden keeps relations out of designer-persisted state, and the collection
    ''' returned is the base one.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' DefaultValue(True) tells the designer to persist the setting only when it is False. Reads
    ''' and writes pass straight to the base property.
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
    ''' Rebuilds only the name, namespace and table, without the dataset-level metadata from
    ''' InitClass.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        ' InitClassBase also points the table field at the table it adds, so no InitVars call is
        ' needed afterwards.
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        Dim clonedDataSet As dpPaymentSummaryDataSet = CType(MyBase.Clone(), dpPaymentSummaryDataSet)
        ' Rebinds the typed fields to the tables the clone actually holds.
        clonedDataSet.InitVars()
        Return clonedDataSet
    End Function


    ''' <summary>
    ''' Returning False stops the designer from writing code for the tables and relations, because
    ''' InitClass recreates them at runtime.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same reasoning as ShouldSerializeTables, applied to relations.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Private, and found by the designer through the ShouldSerialize naming convention for the
    ''' GeneralLedger property. Returning False keeps that property out of designer-generated code.
    ''' </summary>
    Private Function ShouldSerializeGeneralLedger() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Runs when this set is read back through IXmlSerializable. DetermineSchemaSerializationMode
    ''' inspects the reader to see whether the XML carries an inline schema, and the two branches
    ''' mirror the two XML paths of the serialization constructor.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the existing tables and data first. Otherwise adding the incoming
            ' GeneralLedger table would clash with the one already in the set.
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ' ReadXml on the scratch set takes in the schema and the data together, so here,
            ' unlike the serialization constructor, the Merge below also brings the rows across.
            ds.ReadXml(reader)
            If (Not (ds.Tables("GeneralLedger")) Is Nothing) Then
                Me.Tables.Add(New dpPaymentSummaryDataSet.GeneralLedgerDataTable(ds.Tables("GeneralLedger")))
            End If
            ' Dataset-level settings follow the XML that was read and overwrite whatever values
            ' this set held before Reset.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge fills the typed table that was just added, so every merged row is created as a
            ' GeneralLedgerRow. Tables present only in the XML are added as plain DataTables.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' This drops the dataset-level metadata added in InitClass. It comes back only if the
            ' XML being read carries it.
            Me.ExtendedProperties.Clear()
            ' Here the XML is read directly into this set, so its rows go into whichever
            ' GeneralLedger table is already present. InitVars then rebinds the field and the
            ' columns to whatever the read left in the collections.
            Me.ReadXml(reader)
            Me.InitVars()
        End If

    End Sub

    ''' <summary>
    ''' Turns the set's own schema into an XmlSchema object by writing it as XML text to memory and
    ''' parsing it back. The writer is given no encoding, so it writes UTF-8.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The schema has just been written to the stream. Without rewinding to 0, the read would
        ' start at the end and find nothing.
        stream.Position = 0
        ' With no validation handler passed, XmlSchema.Read throws on a schema error instead of
        ' reporting it through a callback.
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Full rebind: first the dataset's table field, then the column fields of that table.
    ''' </summary>
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Passing False refreshes only the dataset field and leaves the table's column fields as they
    ''' are.
    ''' </summary>
    Friend Sub InitVars(ByVal initTable As Boolean)
        ' Rebinds to whichever table is named "GeneralLedger" in the collection now. If none
        ' exists, the field becomes Nothing and GeneralLedger returns Nothing. A table of another
        ' type under that name makes the cast throw.
        Me.tableGeneralLedger = CType(MyBase.Tables("GeneralLedger"), GeneralLedgerDataTable)
        If (initTable = True) Then
            ' When the table is absent, its column fields are left as they were.
            If (Not (Me.tableGeneralLedger) Is Nothing) Then
                Me.tableGeneralLedger.InitVars()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only removals trigger rebinding, so the typed field never keeps pointing at a table that has
    ''' left the set. Additions are picked up by explicit InitVars calls.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        ' Add and Refresh actions are ignored. For example, removing the GeneralLedger table runs
        ' InitVars, Tables("GeneralLedger") then returns Nothing, the field becomes Nothing and
        ' the column rebind is skipped.
        If (e.Action = CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub
    ''' <summary>
    ''' Adds the full dataset schema to xs. It returns a type that wraps an xs:any element in the
    ''' dataset's namespace. A new dataset is constructed on every call.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dpPaymentSummaryDataSet = New dpPaymentSummaryDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        xs.Add(ds.GetSchemaSerializable)
        ' The returned type is just a wildcard for any element in the dataset namespace. The real
        ' table structure is described only by the schema added to xs, not by the returned type.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' ExtendedProperties.Add throws on a duplicate key, so this runs only from the public
    ''' constructor. InitializeDerivedDataSet uses InitClassBase to avoid adding the metadata twice.
    ''' </summary>
    Private Sub InitClass()
        ' InitClassBase supplies the name, namespace and table. Only the extended properties below
        ' belong to this method alone.
        Me.InitClassBase()

        ' Every value is a plain string, and nothing in this class reads them back. DataSet writes
        ' extended properties into its XML schema, so they also appear in the output of
        ' GetSchemaSerializable.
        Me.ExtendedProperties.Add("DataAdapterName", "dpPaymentSummaryDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2125")
        ' This "DataSetName" is only a metadata entry. The DataSetName property itself is set by
        ' InitClassBase to a different value, and neither one affects the other.
        Me.ExtendedProperties.Add("DataSetName", "GeneralLedgerDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IdpPaymentSummaryDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "dpPaymentSummary")
        Me.ExtendedProperties.Add("ObjectDescription", "dpPaymentSummary")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        ' Likewise, "NameSpace" is a separate metadata entry and does not change the Namespace
        ' property set in InitClassBase.
        Me.ExtendedProperties.Add("NameSpace", "vellaLix.MPBF.SQL")

        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")

        Me.ExtendedProperties.Add("DefaultBusinessComponent", "GeneralLedger")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")

    End Sub
    Private Sub InitClassBase()
        ' DataSetName and Namespace become the root element name and the target namespace of the
        ' XML and schema this set writes, and GetTypedDataSetSchema and GetTypedTableSchema read
        ' the namespace back.
        Me.DataSetName = "dpPaymentSummaryDataSet"
        Me.Namespace = "http://www.tempuri.org/dpPaymentSummary"
        'Init table variables
        Me.tableGeneralLedger = New GeneralLedgerDataTable()
        ' Tables.Add throws if a table with the same name and namespace is already in the set, so
        ' this method needs a set without a GeneralLedger table.
        Me.Tables.Add(Me.tableGeneralLedger)
    End Sub

    ''' <summary>
    ''' Typed table with twelve fixed columns. Each column is cached in a field, so the row
    ''' accessors never look columns up by name. It is serializable so it can travel inside the
    ''' dataset, and its serialization constructor rebinds the fields afterwards.
    ''' </summary>
    <System.Serializable()> _
    Public Class GeneralLedgerDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Bound by InitClass at construction and by InitVars after clone or deserialization. Each
        ''' field is Nothing until one of those has run on this instance.
        ''' </summary>
        Private columnGLGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnGLAmount As DataColumn
        Private columnGLTransactionDateTime As DataColumn
        Private columnGLEntryCreatedBy As DataColumn
        Private columnGLPaymentTypeGUID As DataColumn
        Private columnGLTransactionNotes As DataColumn
        Private columnGLID As DataColumn
        Private columnGLLocationID As DataColumn
        Private columnGLPaymentBanked As DataColumn
        Private columnGLPaymentBankedDate As DataColumn
        Private columnGLTransactionTypeID As DataColumn

        Public Sub New()
            MyBase.New()

            ' TableName is set before InitClass, so the table already has its final name when its
            ' columns and extended properties are added.
            Me.TableName = "GeneralLedger"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The source table must belong to a DataSet, since its settings are compared with that
        ''' set's. Case sensitivity, locale and namespace are copied only where they differ from the
        ''' set, so otherwise they are inherited from the set this table joins.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Only the name is passed to the base constructor. No columns or rows are copied, so
            ' the column fields stay Nothing until InitVars runs after the Merge that follows.
            MyBase.New(table.TableName)

            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name, for example "en-US" against "en-GB", and not
            ' by object identity.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If

            ' These three settings are copied every time, whether or not they differ from the set.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.BrowsableAttribute(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted. For example, with two
                ' loaded rows of which one is then deleted, Count still returns 2.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws. Deleted rows still occupy their positions.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As GeneralLedgerRow
            Get
                Return CType(Me.Rows(index), GeneralLedgerRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows are enumerated as Object, deleted ones included, so callers must cast each row and
        ''' check its state.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' InitVars binds the fields by name to the columns the clone actually holds, so the
            ' clone's rows read the clone's columns.
            Dim clonedTable As GeneralLedgerDataTable = CType(MyBase.Clone(), GeneralLedgerDataTable)
            clonedTable.InitVars()
            Return clonedTable
        End Function

        ''' <summary>
        ''' Typed counterparts of RowChanged, RowChanging, RowDeleted and RowDeleting. The overrides
        ''' below raise each one after the matching base event.
        ''' </summary>
        Public Event GeneralLedgerRowChanged As GeneralLedgerRowChangeEventHandler

        Public Event GeneralLedgerRowChanging As GeneralLedgerRowChangeEventHandler

        Public Event GeneralLedgerRowDeleted As GeneralLedgerRowChangeEventHandler

        Public Event GeneralLedgerRowDeleting As GeneralLedgerRowChangeEventHandler

        ''' <summary>
        ''' The row must come from NewGeneralLedgerRow on this table. Adding a row that already
        ''' belongs to a table throws.
        ''' </summary>
        Public Sub AddGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            ' Rows.Add raises RowChanging and RowChanged with the action Add, and through the
            ' overrides below the typed events as well.
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Example: AddGeneralLedgerRow(g1, g2, 12.50D, ...) puts 12.50 into GLAmount, the third
        ''' column. Every parameter except the notes is a value type, so this overload cannot leave
        ''' GLAmount, GLID or any other column that defaults to DBNull empty.
        ''' </summary>
        Public Function AddGeneralLedgerRow( _
            ByVal gLGUID As System.Guid, _
           ByVal clientGUID As System.Guid, _
                            ByVal gLAmount As Decimal, _
                ByVal gLTransactionDateTime As Date, _
                    ByVal gLEntryCreatedBy As Integer, _
                        ByVal gLPaymentTypeGUID As System.Guid, _
            ByVal gLTransactionNotes As String, _
                ByVal gLID As Integer, _
                    ByVal gLLocationID As Integer, _
                        ByVal gLPaymentBanked As Boolean, _
            ByVal gLPaymentBankedDate As Date, _
                ByVal gLTransactionTypeID As Integer) _
                As GeneralLedgerRow
            Dim rowGeneralLedgerRow As GeneralLedgerRow = CType(Me.NewRow(), GeneralLedgerRow)
            ' This array must follow the column order built in InitClass exactly. Reordering
            ' either side silently puts values in the wrong columns, or makes the type conversion
            ' fail. Assigning the whole array also replaces the random GUIDs set by the row
            ' constructor.
            rowGeneralLedgerRow.ItemArray = New Object() { _
                                         gLGUID, _
                                         clientGUID, _
                                         gLAmount, _
                                         gLTransactionDateTime, _
                                         gLEntryCreatedBy, _
                                         gLPaymentTypeGUID, _
                                         gLTransactionNotes, _
                                         gLID, _
                                         gLLocationID, _
                                         gLPaymentBanked, _
                                         gLPaymentBankedDate, _
                                         gLTransactionTypeID}
            ' The row is added, and its events have fired, before it is returned, so subscribers
            ' see it before the caller does.
            Me.Rows.Add(rowGeneralLedgerRow)
            Return rowGeneralLedgerRow
        End Function

        ''' <summary>
        ''' The returned row is detached and already holds random GUIDs. It joins the table only
        ''' through AddGeneralLedgerRow.
        ''' </summary>
        Public Function NewGeneralLedgerRow() As GeneralLedgerRow
            ' Goes through NewRow, so the DataTable supplies the builder and the row is created by
            ' NewRowFromBuilder.
            Return CType(Me.NewRow(), GeneralLedgerRow)
        End Function

        ''' <summary>
        ''' This is the single place rows are created, so every row gets the constructor's random
        ''' GUIDs.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GeneralLedgerRow(builder)
        End Function

        ''' <summary>
        ''' Lets DataTable create row arrays of the typed row type, so arrays such as those returned
        ''' by Select hold GeneralLedgerRow elements.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(GeneralLedgerRow)
        End Function

        ''' <summary>
        ''' Rows.Remove detaches the row instead of marking it Deleted, so a later update has no
        ''' delete to send for it.
        ''' </summary>
        Public Sub RemoveGeneralLedgerRow(ByVal row As GeneralLedgerRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Looks up each column by name. A name the table lacks leaves that field Nothing, and any
        ''' row accessor that uses it then fails when it indexes the row.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnGLGUID = MyBase.Columns("GLGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnGLAmount = MyBase.Columns("GLAmount")
            Me.columnGLTransactionDateTime = MyBase.Columns("GLTransactionDateTime")
            Me.columnGLEntryCreatedBy = MyBase.Columns("GLEntryCreatedBy")
            Me.columnGLPaymentTypeGUID = MyBase.Columns("GLPaymentTypeGUID")
            Me.columnGLTransactionNotes = MyBase.Columns("GLTransactionNotes")
            Me.columnGLID = MyBase.Columns("GLID")
            Me.columnGLLocationID = MyBase.Columns("GLLocationID")
            Me.columnGLPaymentBanked = MyBase.Columns("GLPaymentBanked")
            Me.columnGLPaymentBankedDate = MyBase.Columns("GLPaymentBankedDate")
            Me.columnGLTransactionTypeID = MyBase.Columns("GLTransactionTypeID")
        End Sub
        ''' <summary>
        ''' Builds the twelve columns in the order AddGeneralLedgerRow relies on. It must run only
        ''' once per instance. A second call throws, because the column names and ExtendedProperties
        ''' keys already exist. No column is made a primary key, so duplicate GLGUID or GLID values
        ''' are accepted and Rows.Find cannot be used.
        ''' </summary>
        Public Sub InitClass()
            ' An empty expression means the column stores values and computes nothing.
            ' MappingType.Element writes it as a child element in XML.
            Me.columnGLGUID = New DataColumn("GLGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnGLGUID.Caption = "GLGUID"
            ' Guid.Empty is only a fallback. The row constructor overwrites it with a new GUID for
            ' every row, so a new row never shows this default.
            Me.columnGLGUID.DefaultValue = System.Guid.Empty
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnGLGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnGLGUID.ExtendedProperties.Add("Description", "GLGUID")
            Me.columnGLGUID.ExtendedProperties.Add("Length", "32")
            Me.columnGLGUID.ExtendedProperties.Add("Decimals", "0")
            ' These extended properties only describe the column to the data layer. The
            ' DataColumn's own AllowDBNull and ReadOnly stay at their defaults. The column still
            ' accepts DBNull and can be written, whatever "AllowDBNulls" and "ReadOnly" say.
            Me.columnGLGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnGLGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLGUID.ExtendedProperties.Add("Deklarit.InternalName", "GLGUID")
            Me.Columns.Add(Me.columnGLGUID)

            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnClientGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnClientGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnClientGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnClientGUID.ExtendedProperties.Add("Description", "Client GUID")
            Me.columnClientGUID.ExtendedProperties.Add("Length", "32")
            Me.columnClientGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnClientGUID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnClientGUID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnClientGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnClientGUID.ExtendedProperties.Add("Deklarit.InternalName", "ClientGUID")
            Me.Columns.Add(Me.columnClientGUID)

            Me.columnGLAmount = New DataColumn("GLAmount", GetType(Decimal), "", System.Data.MappingType.Element)
            Me.columnGLAmount.Caption = "GL Amount"
            Me.columnGLAmount.DefaultValue = Convert.DBNull
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLAmount.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLAmount.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLAmount.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLAmount.ExtendedProperties.Add("Description", "GL Amount")
            Me.columnGLAmount.ExtendedProperties.Add("Length", "7")
            Me.columnGLAmount.ExtendedProperties.Add("Decimals", "2")
            Me.columnGLAmount.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnGLAmount.ExtendedProperties.Add("DomainType", "Money")
            Me.columnGLAmount.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLAmount.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLAmount.ExtendedProperties.Add("Deklarit.InternalName", "GLAmount")
            Me.Columns.Add(Me.columnGLAmount)

            Me.columnGLTransactionDateTime = New DataColumn("GLTransactionDateTime", GetType(Date), "", System.Data.MappingType.Element)
            Me.columnGLTransactionDateTime.Caption = "GL Transaction Date"
            Me.columnGLTransactionDateTime.DefaultValue = Date.MinValue
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("DeklaritType", "dtime")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Description", "GL Transaction Date")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Length", "7")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Decimals", "5")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLTransactionDateTime.ExtendedProperties.Add("Deklarit.InternalName", "GLTransactionDateTime")
            Me.Columns.Add(Me.columnGLTransactionDateTime)

            Me.columnGLEntryCreatedBy = New DataColumn("GLEntryCreatedBy", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLEntryCreatedBy.Caption = "GL Entry Created By"
            Me.columnGLEntryCreatedBy.DefaultValue = Convert.DBNull
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("SuperType", "UserID")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("SubtypeGroup", "InvoiceCreatedBy")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Description", "GL Entry Created By")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Length", "9")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLEntryCreatedBy.ExtendedProperties.Add("Deklarit.InternalName", "GLEntryCreatedBy")
            Me.Columns.Add(Me.columnGLEntryCreatedBy)

            Me.columnGLPaymentTypeGUID = New DataColumn("GLPaymentTypeGUID", GetType(System.Guid), "", System.Data.MappingType.Element)
            Me.columnGLPaymentTypeGUID.Caption = "Payment Type GUID"
            ' This DBNull default is never seen on a new row, because the row constructor assigns
            ' a random GUID to this column as well.
            Me.columnGLPaymentTypeGUID.DefaultValue = Convert.DBNull
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("AutoGenerated", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("SuperType", "PaymentTypeGUID")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("SubtypeGroup", "GLPaymentTypeID")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("DeklaritType", "guid")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Description", "Payment Type GUID")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Length", "32")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaymentTypeGUID.ExtendedProperties.Add("Deklarit.InternalName", "GLPaymentTypeGUID")
            Me.Columns.Add(Me.columnGLPaymentTypeGUID)

            Me.columnGLTransactionNotes = New DataColumn("GLTransactionNotes", GetType(String), "", System.Data.MappingType.Element)
            Me.columnGLTransactionNotes.Caption = "GL Transaction Notes"
            ' Notes default to an empty string, GLPaymentBanked to False and GLTransactionTypeID
            ' to 0. These read without error on a new row, and their IsNull checks return false
            ' until set to null.
            Me.columnGLTransactionNotes.DefaultValue = ""
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("DeklaritType", "vchar")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Description", "GL Transaction Notes")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Length", "5")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLTransactionNotes.ExtendedProperties.Add("Deklarit.InternalName", "GLTransactionNotes")
            Me.Columns.Add(Me.columnGLTransactionNotes)

            Me.columnGLID = New DataColumn("GLID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLID.Caption = "GLID"
            ' GLID defaults to DBNull and nothing in this class generates it, so it stays unset
            ' until it is assigned directly or through AddGeneralLedgerRow.
            Me.columnGLID.DefaultValue = Convert.DBNull
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLID.ExtendedProperties.Add("Description", "GLID")
            Me.columnGLID.ExtendedProperties.Add("Length", "5")
            Me.columnGLID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnGLID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLID.ExtendedProperties.Add("Deklarit.InternalName", "GLID")
            Me.Columns.Add(Me.columnGLID)

            Me.columnGLLocationID = New DataColumn("GLLocationID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLLocationID.Caption = "GL Location ID"
            Me.columnGLLocationID.DefaultValue = Convert.DBNull
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("SuperType", "LocationID")
            Me.columnGLLocationID.ExtendedProperties.Add("SubtypeGroup", "InvoiceLocationID")
            Me.columnGLLocationID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLLocationID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLLocationID.ExtendedProperties.Add("Description", "GL Location ID")
            Me.columnGLLocationID.ExtendedProperties.Add("Length", "5")
            Me.columnGLLocationID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLLocationID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLLocationID.ExtendedProperties.Add("Deklarit.InternalName", "GLLocationID")
            Me.Columns.Add(Me.columnGLLocationID)

            Me.columnGLPaymentBanked = New DataColumn("GLPaymentBanked", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnGLPaymentBanked.Caption = "GL Payment Banked"
            Me.columnGLPaymentBanked.DefaultValue = False
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Description", "GL Payment Banked")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Length", "1")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaymentBanked.ExtendedProperties.Add("Deklarit.InternalName", "GLPaymentBanked")
            Me.Columns.Add(Me.columnGLPaymentBanked)

            Me.columnGLPaymentBankedDate = New DataColumn("GLPaymentBankedDate", GetType(Date), "", System.Data.MappingType.Element)
            Me.columnGLPaymentBankedDate.Caption = "GL Payment Banked Date"
            Me.columnGLPaymentBankedDate.DefaultValue = Date.MinValue
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("DeklaritType", "dtime")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Description", "GL Payment Banked Date")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Length", "7")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Decimals", "5")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLPaymentBankedDate.ExtendedProperties.Add("Deklarit.InternalName", "GLPaymentBankedDate")
            Me.Columns.Add(Me.columnGLPaymentBankedDate)

            Me.columnGLTransactionTypeID = New DataColumn("GLTransactionTypeID", GetType(Integer), "", System.Data.MappingType.Element)
            Me.columnGLTransactionTypeID.Caption = "GL Transaction Type ID"
            Me.columnGLTransactionTypeID.DefaultValue = 0
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Description", "GL Transaction Type ID")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("TreatEmptyAsNull", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnGLTransactionTypeID.ExtendedProperties.Add("Deklarit.InternalName", "GLTransactionTypeID")
            Me.Columns.Add(Me.columnGLTransactionTypeID)

            ' Table-level metadata. As at the dataset level, each key can be added only once, and
            ' the entries go into the XML schema along with the columns.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "dpPaymentSummary")
            Me.ExtendedProperties.Add("Description", "GeneralLedger")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")

        End Sub

        ''' <summary>
        ''' The base handler runs first. Typed event args are only built when someone subscribes.
        ''' The cast holds because NewRowFromBuilder makes every row a GeneralLedgerRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GeneralLedgerRowChangedEvent) Is Nothing) Then
                ' e.Action tells subscribers what happened, for example Add, Change, Commit or
                ' Rollback.
                RaiseEvent GeneralLedgerRowChanged(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Changing fires before the new values are committed to the row, so an exception
            ' thrown by a handler propagates out of the call that made the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.GeneralLedgerRowChangingEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowChanging(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Deleted fires after the row state has become Deleted, so a handler that reads
            ' current values from e.Row throws DeletedRowInaccessibleException.
            MyBase.OnRowDeleted(e)
            If (Not (Me.GeneralLedgerRowDeletedEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowDeleted(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Deleting fires while the row still holds its current values, so handlers can still
            ' read them here.
            MyBase.OnRowDeleting(e)
            If (Not (Me.GeneralLedgerRowDeletingEvent) Is Nothing) Then
                RaiseEvent GeneralLedgerRowDeleting(Me, New GeneralLedgerRowChangeEvent(CType(e.Row, GeneralLedgerRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Describes the table as any number of elements from the XML Schema namespace, followed by
        ''' exactly one diffgram element. Decimal.MaxValue is how the schema object model expresses
        ''' an unbounded count.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            ' A throwaway dataset is built on each call only to produce the schema added to xs.
            Dim ds As dpPaymentSummaryDataSet = New dpPaymentSummaryDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard admits the inline schema elements that may precede the data, zero
            ' or more times.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard stands for the single diffgram element that holds the rows.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The two fixed attributes record the dataset namespace and the table type name, so a
            ' consumer can tell which typed table the content belongs to.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "GeneralLedgerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' Binds the column fields from the deserialized columns. Without this, every ...Column
        ''' property returns Nothing and every row accessor fails.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

#Region "Public Properties"

        ''' <summary>
        ''' Each ...Column property returns the field bound by InitClass or InitVars and is Nothing
        ''' before then. The row accessors pass these columns to the row indexer.
        ''' </summary>
        Public ReadOnly Property GLGUIDColumn() As DataColumn
            Get
                Return Me.columnGLGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property GLAmountColumn() As DataColumn
            Get
                Return Me.columnGLAmount
            End Get
        End Property

        Public ReadOnly Property GLTransactionDateTimeColumn() As DataColumn
            Get
                Return Me.columnGLTransactionDateTime
            End Get
        End Property

        Public ReadOnly Property GLEntryCreatedByColumn() As DataColumn
            Get
                Return Me.columnGLEntryCreatedBy
            End Get
        End Property
        Public ReadOnly Property GLPaymentTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnGLPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property GLTransactionNotesColumn() As DataColumn
            Get
                Return Me.columnGLTransactionNotes
            End Get
        End Property

        Public ReadOnly Property GLIDColumn() As DataColumn
            Get
                Return Me.columnGLID
            End Get
        End Property

        Public ReadOnly Property GLLocationIDColumn() As DataColumn
            Get
                Return Me.columnGLLocationID
            End Get
        End Property

        Public ReadOnly Property GLPaymentBankedColumn() As DataColumn
            Get
                Return Me.columnGLPaymentBanked
            End Get
        End Property

        Public ReadOnly Property GLPaymentBankedDateColumn() As DataColumn
            Get
                Return Me.columnGLPaymentBankedDate
            End Get
        End Property

        Public ReadOnly Property GLTransactionTypeIDColumn() As DataColumn
            Get
                Return Me.columnGLTransactionTypeID
            End Get
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Typed row whose properties read and write through the owning table's cached columns. Each of
    ''' the twelve columns has a getter, a setter, an Is...Null check and a Set...Null method.
    ''' </summary>
    Public Class GeneralLedgerRow
        Inherits DataRow

        ''' <summary>
        ''' Set once, in the constructor. The accessors fetch each column from this table on every
        ''' call, so a later InitVars on the table is picked up without touching the row.
        ''' </summary>
        Private tableGeneralLedger As GeneralLedgerDataTable

        ''' <summary>
        ''' Every row this table creates passes through here, including rows from NewRow and rows
        ''' filled by a data adapter. Each one starts with three fresh random GUIDs, which override
        ''' the column defaults. A new row therefore reports GLGUID, ClientGUID and
        ''' GLPaymentTypeGUID as non-null and never Guid.Empty. Callers building a real entry must
        ''' overwrite ClientGUID and GLPaymentTypeGUID, or the row keeps random values that match
        ''' nothing they chose.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Every typed accessor goes through this cached table. A row only works once the table
            ' has bound its column fields through InitClass or InitVars. Otherwise the accessors
            ' pass Nothing as the column.
            Me.tableGeneralLedger = CType(Me.Table, GeneralLedgerDataTable)
            ' These assignments go through the typed setters, so the table's column fields must
            ' already be bound. If they are not, the failure happens here, while the row is being
            ' created.
            Me.GLGUID = System.Guid.NewGuid()
            Me.ClientGUID = System.Guid.NewGuid()
            Me.GLPaymentTypeGUID = System.Guid.NewGuid()
        End Sub

        Public Property GLGUID() As System.Guid
            Get
                ' A DBNull value fails the cast and surfaces as StrongTypingException, so check
                ' IsGLGUIDNull first. Every typed property on this row follows the same pattern.
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLGUIDColumn), System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' When the row belongs to a table, this assignment raises RowChanging and
                ' RowChanged, and through the table's overrides the typed events too.
                Me(Me.tableGeneralLedger.GLGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLGUIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull explicitly. The setter cannot do this, because it takes a non-nullable
        ''' Guid.
        ''' </summary>
        Public Sub SetGLGUIDNull()
            Me(Me.tableGeneralLedger.GLGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.ClientGUIDColumn), System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' After this call IsClientGUIDNull returns true and reading ClientGUID throws, unlike a
        ''' new row, which always starts with a random GUID.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableGeneralLedger.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' GLAmount defaults to DBNull, so reading it before it is set throws. The same applies to
        ''' GLEntryCreatedBy, GLID and GLLocationID.
        ''' </summary>
        Public Property GLAmount() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLAmountColumn), Decimal)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLAmount because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' The value is stored as it is. No precision or range check is made here.
                Me(Me.tableGeneralLedger.GLAmountColumn) = value
            End Set
        End Property

        Public Function IsGLAmountNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLAmountColumn)
        End Function

        Public Sub SetGLAmountNull()
            Me(Me.tableGeneralLedger.GLAmountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Both date columns default to Date.MinValue rather than DBNull. An unset date reads as
        ''' MinValue and its IsNull check returns false. Test for MinValue as well as for null.
        ''' </summary>
        Public Property GLTransactionDateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn), Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLTransactionDateTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionDateTimeColumn)
        End Function

        Public Sub SetGLTransactionDateTimeNull()
            Me(Me.tableGeneralLedger.GLTransactionDateTimeColumn) = System.Convert.DBNull
        End Sub

        Public Property GLEntryCreatedBy() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLEntryCreatedByColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLEntryCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = value
            End Set
        End Property

        Public Function IsGLEntryCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLEntryCreatedByColumn)
        End Function

        Public Sub SetGLEntryCreatedByNull()
            Me(Me.tableGeneralLedger.GLEntryCreatedByColumn) = System.Convert.DBNull
        End Sub

        Public Property GLPaymentTypeGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn), System.Guid)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsGLPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn)
        End Function

        Public Sub SetGLPaymentTypeGUIDNull()
            Me(Me.tableGeneralLedger.GLPaymentTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLTransactionNotes() As String
            Get
                Try
                    ' String is a reference type, but VB's conversion of DBNull to String still
                    ' throws InvalidCastException, so the catch applies to this getter too.
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionNotesColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLTransactionNotes because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionNotesNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionNotesColumn)
        End Function

        Public Sub SetGLTransactionNotesNull()
            ' Notes default to an empty string, so this call is the only way a new row's notes
            ' become null.
            Me(Me.tableGeneralLedger.GLTransactionNotesColumn) = System.Convert.DBNull
        End Sub

        Public Property GLID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLIDColumn) = value
            End Set
        End Property

        Public Function IsGLIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLIDColumn)
        End Function

        Public Sub SetGLIDNull()
            Me(Me.tableGeneralLedger.GLIDColumn) = System.Convert.DBNull
        End Sub

        Public Property GLLocationID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLLocationIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLLocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLLocationIDColumn) = value
            End Set
        End Property

        Public Function IsGLLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLLocationIDColumn)
        End Function

        Public Sub SetGLLocationIDNull()
            Me(Me.tableGeneralLedger.GLLocationIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' GLPaymentBanked and GLPaymentBankedDate are independent columns. Nothing in this class
        ''' keeps them consistent, so setting the flag does not set the date.
        ''' </summary>
        Public Property GLPaymentBanked() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentBankedColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaymentBanked because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableGeneralLedger.GLPaymentBankedColumn) = value
            End Set
        End Property

        Public Function IsGLPaymentBankedNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentBankedColumn)
        End Function

        Public Sub SetGLPaymentBankedNull()
            Me(Me.tableGeneralLedger.GLPaymentBankedColumn) = System.Convert.DBNull
        End Sub

        Public Property GLPaymentBankedDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLPaymentBankedDateColumn), Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLPaymentBankedDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableGeneralLedger.GLPaymentBankedDateColumn) = value
            End Set
        End Property

        Public Function IsGLPaymentBankedDateNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLPaymentBankedDateColumn)
        End Function

        Public Sub SetGLPaymentBankedDateNull()
            Me(Me.tableGeneralLedger.GLPaymentBankedDateColumn) = System.Convert.DBNull
        End Sub

        Public Property GLTransactionTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value GLTransactionTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = value
            End Set
        End Property

        Public Function IsGLTransactionTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableGeneralLedger.GLTransactionTypeIDColumn)
        End Function

        Public Sub SetGLTransactionTypeIDNull()
            Me(Me.tableGeneralLedger.GLTransactionTypeIDColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Carries the typed row and the action for the GeneralLedgerRow events. Row is the same
    ''' instance that sits in the table, not a copy.
    ''' </summary>
    Public Class GeneralLedgerRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Both fields are set only by the constructor and exposed read-only.
        ''' </summary>
        Private eventRow As GeneralLedgerRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores the arguments without checking them, so a Nothing row would be kept as Nothing.
        ''' </summary>
        Public Sub New(ByVal row As GeneralLedgerRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GeneralLedgerRow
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
    ''' Handler signature for the four typed row events. Every RaiseEvent in GeneralLedgerDataTable
    ''' passes Me, so sender is the table that raised the event.
    ''' </summary>
    Public Delegate Sub GeneralLedgerRowChangeEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerRowChangeEvent)

End Class

End Namespace
