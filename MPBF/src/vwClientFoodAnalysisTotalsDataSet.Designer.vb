Option Strict Off
Option Explicit On


'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("vwClientFoodAnalysisTotalsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class vwClientFoodAnalysisTotalsDataSet
    Inherits Global.System.Data.DataSet
    
    Private tablevwClientFoodAnalysisTotals As vwClientFoodAnalysisTotalsDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("vwClientFoodAnalysisTotals")) Is Nothing) Then
                MyBase.Tables.Add(New vwClientFoodAnalysisTotalsDataTable(ds.Tables("vwClientFoodAnalysisTotals")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property vwClientFoodAnalysisTotals() As vwClientFoodAnalysisTotalsDataTable
        Get
            Return Me.tablevwClientFoodAnalysisTotals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As vwClientFoodAnalysisTotalsDataSet = CType(MyBase.Clone,vwClientFoodAnalysisTotalsDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("vwClientFoodAnalysisTotals")) Is Nothing) Then
                MyBase.Tables.Add(New vwClientFoodAnalysisTotalsDataTable(ds.Tables("vwClientFoodAnalysisTotals")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablevwClientFoodAnalysisTotals = CType(MyBase.Tables("vwClientFoodAnalysisTotals"),vwClientFoodAnalysisTotalsDataTable)
        If (initTable = true) Then
            If (Not (Me.tablevwClientFoodAnalysisTotals) Is Nothing) Then
                Me.tablevwClientFoodAnalysisTotals.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "vwClientFoodAnalysisTotalsDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/vwClientFoodAnalysisTotals"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablevwClientFoodAnalysisTotals = New vwClientFoodAnalysisTotalsDataTable()
        MyBase.Tables.Add(Me.tablevwClientFoodAnalysisTotals)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializevwClientFoodAnalysisTotals() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As vwClientFoodAnalysisTotalsDataSet = New vwClientFoodAnalysisTotalsDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub vwClientFoodAnalysisTotalsRowChangeEventHandler(ByVal sender As Object, ByVal e As vwClientFoodAnalysisTotalsRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class vwClientFoodAnalysisTotalsDataTable
        Inherits Global.System.Data.TypedTableBase(Of vwClientFoodAnalysisTotalsRow)
        
        Private columnAppointmentID As Global.System.Data.DataColumn
        
        Private columnClientID As Global.System.Data.DataColumn
        
        Private columnAppointmentStartTime As Global.System.Data.DataColumn
        
        Private columnMOIS As Global.System.Data.DataColumn
        
        Private columnENERGY As Global.System.Data.DataColumn
        
        Private columnENERGYDF As Global.System.Data.DataColumn
        
        Private columnPROT As Global.System.Data.DataColumn
        
        Private columnFAT As Global.System.Data.DataColumn
        
        Private columnCHO As Global.System.Data.DataColumn
        
        Private columnTOTSUG As Global.System.Data.DataColumn
        
        Private columnSTARCH As Global.System.Data.DataColumn
        
        Private columnDFUN As Global.System.Data.DataColumn
        
        Private columnCHOL As Global.System.Data.DataColumn
        
        Private columnK As Global.System.Data.DataColumn
        
        Private columnCA As Global.System.Data.DataColumn
        
        Private columnP As Global.System.Data.DataColumn
        
        Private columnMG As Global.System.Data.DataColumn
        
        Private columnFE As Global.System.Data.DataColumn
        
        Private columnZN As Global.System.Data.DataColumn
        
        Private columnRETEQ As Global.System.Data.DataColumn
        
        Private columnRET As Global.System.Data.DataColumn
        
        Private columnBCAREQ As Global.System.Data.DataColumn
        
        Private columnB1 As Global.System.Data.DataColumn
        
        Private columnB2 As Global.System.Data.DataColumn
        
        Private columnB3 As Global.System.Data.DataColumn
        
        Private columnNIACEQ As Global.System.Data.DataColumn
        
        Private columnNIACDER As Global.System.Data.DataColumn
        
        Private columnFOLTOT As Global.System.Data.DataColumn
        
        Private columnVITC As Global.System.Data.DataColumn
        
        Private columnETOHM As Global.System.Data.DataColumn
        
        Private columnTOTSATFD As Global.System.Data.DataColumn
        
        Private columnTOTMONOFD As Global.System.Data.DataColumn
        
        Private columnTOTPOLYFD As Global.System.Data.DataColumn
        
        Private columnSODIUM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "vwClientFoodAnalysisTotals"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AppointmentIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ClientIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AppointmentStartTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentStartTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MOISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ENERGYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENERGY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ENERGYDFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENERGYDF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PROTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CHOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TOTSUGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTSUG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STARCHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTARCH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DFUNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDFUN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CHOLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHOL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ZNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RETEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRETEQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BCAREQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBCAREQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property B1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property B2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property B3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnB3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NIACEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNIACEQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NIACDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNIACDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FOLTOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOLTOT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VITCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVITC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ETOHMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnETOHM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TOTSATFDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTSATFD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TOTMONOFDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTMONOFD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TOTPOLYFDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTPOLYFD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SODIUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSODIUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As vwClientFoodAnalysisTotalsRow
            Get
                Return CType(Me.Rows(index),vwClientFoodAnalysisTotalsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwClientFoodAnalysisTotalsRowChanging As vwClientFoodAnalysisTotalsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwClientFoodAnalysisTotalsRowChanged As vwClientFoodAnalysisTotalsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwClientFoodAnalysisTotalsRowDeleting As vwClientFoodAnalysisTotalsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event vwClientFoodAnalysisTotalsRowDeleted As vwClientFoodAnalysisTotalsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddvwClientFoodAnalysisTotalsRow(ByVal row As vwClientFoodAnalysisTotalsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddvwClientFoodAnalysisTotalsRow( _
                    ByVal AppointmentID As Integer,  _
                    ByVal ClientID As Integer,  _
                    ByVal AppointmentStartTime As Date,  _
                    ByVal MOIS As Decimal,  _
                    ByVal ENERGY As Decimal,  _
                    ByVal ENERGYDF As Decimal,  _
                    ByVal PROT As Decimal,  _
                    ByVal FAT As Decimal,  _
                    ByVal CHO As Decimal,  _
                    ByVal TOTSUG As Decimal,  _
                    ByVal STARCH As Decimal,  _
                    ByVal DFUN As Decimal,  _
                    ByVal CHOL As Decimal,  _
                    ByVal K As Decimal,  _
                    ByVal CA As Decimal,  _
                    ByVal P As Decimal,  _
                    ByVal MG As Decimal,  _
                    ByVal FE As Decimal,  _
                    ByVal ZN As Decimal,  _
                    ByVal RETEQ As Decimal,  _
                    ByVal RET As Decimal,  _
                    ByVal BCAREQ As Decimal,  _
                    ByVal B1 As Decimal,  _
                    ByVal B2 As Decimal,  _
                    ByVal B3 As Decimal,  _
                    ByVal NIACEQ As Decimal,  _
                    ByVal NIACDER As Decimal,  _
                    ByVal FOLTOT As Decimal,  _
                    ByVal VITC As Decimal,  _
                    ByVal ETOHM As Decimal,  _
                    ByVal TOTSATFD As Decimal,  _
                    ByVal TOTMONOFD As Decimal,  _
                    ByVal TOTPOLYFD As Decimal,  _
                    ByVal SODIUM As Decimal) As vwClientFoodAnalysisTotalsRow
            Dim rowvwClientFoodAnalysisTotalsRow As vwClientFoodAnalysisTotalsRow = CType(Me.NewRow,vwClientFoodAnalysisTotalsRow)
            Dim columnValuesArray() As Object = New Object() {AppointmentID, ClientID, AppointmentStartTime, MOIS, ENERGY, ENERGYDF, PROT, FAT, CHO, TOTSUG, STARCH, DFUN, CHOL, K, CA, P, MG, FE, ZN, RETEQ, RET, BCAREQ, B1, B2, B3, NIACEQ, NIACDER, FOLTOT, VITC, ETOHM, TOTSATFD, TOTMONOFD, TOTPOLYFD, SODIUM}
            rowvwClientFoodAnalysisTotalsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowvwClientFoodAnalysisTotalsRow)
            Return rowvwClientFoodAnalysisTotalsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As vwClientFoodAnalysisTotalsDataTable = CType(MyBase.Clone,vwClientFoodAnalysisTotalsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New vwClientFoodAnalysisTotalsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAppointmentID = MyBase.Columns("AppointmentID")
            Me.columnClientID = MyBase.Columns("ClientID")
            Me.columnAppointmentStartTime = MyBase.Columns("AppointmentStartTime")
            Me.columnMOIS = MyBase.Columns("MOIS")
            Me.columnENERGY = MyBase.Columns("ENERGY")
            Me.columnENERGYDF = MyBase.Columns("ENERGYDF")
            Me.columnPROT = MyBase.Columns("PROT")
            Me.columnFAT = MyBase.Columns("FAT")
            Me.columnCHO = MyBase.Columns("CHO")
            Me.columnTOTSUG = MyBase.Columns("TOTSUG")
            Me.columnSTARCH = MyBase.Columns("STARCH")
            Me.columnDFUN = MyBase.Columns("DFUN")
            Me.columnCHOL = MyBase.Columns("CHOL")
            Me.columnK = MyBase.Columns("K")
            Me.columnCA = MyBase.Columns("CA")
            Me.columnP = MyBase.Columns("P")
            Me.columnMG = MyBase.Columns("MG")
            Me.columnFE = MyBase.Columns("FE")
            Me.columnZN = MyBase.Columns("ZN")
            Me.columnRETEQ = MyBase.Columns("RETEQ")
            Me.columnRET = MyBase.Columns("RET")
            Me.columnBCAREQ = MyBase.Columns("BCAREQ")
            Me.columnB1 = MyBase.Columns("B1")
            Me.columnB2 = MyBase.Columns("B2")
            Me.columnB3 = MyBase.Columns("B3")
            Me.columnNIACEQ = MyBase.Columns("NIACEQ")
            Me.columnNIACDER = MyBase.Columns("NIACDER")
            Me.columnFOLTOT = MyBase.Columns("FOLTOT")
            Me.columnVITC = MyBase.Columns("VITC")
            Me.columnETOHM = MyBase.Columns("ETOHM")
            Me.columnTOTSATFD = MyBase.Columns("TOTSATFD")
            Me.columnTOTMONOFD = MyBase.Columns("TOTMONOFD")
            Me.columnTOTPOLYFD = MyBase.Columns("TOTPOLYFD")
            Me.columnSODIUM = MyBase.Columns("SODIUM")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAppointmentID = New Global.System.Data.DataColumn("AppointmentID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentID)
            Me.columnClientID = New Global.System.Data.DataColumn("ClientID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientID)
            Me.columnAppointmentStartTime = New Global.System.Data.DataColumn("AppointmentStartTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentStartTime)
            Me.columnMOIS = New Global.System.Data.DataColumn("MOIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOIS)
            Me.columnENERGY = New Global.System.Data.DataColumn("ENERGY", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnENERGY)
            Me.columnENERGYDF = New Global.System.Data.DataColumn("ENERGYDF", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnENERGYDF)
            Me.columnPROT = New Global.System.Data.DataColumn("PROT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPROT)
            Me.columnFAT = New Global.System.Data.DataColumn("FAT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAT)
            Me.columnCHO = New Global.System.Data.DataColumn("CHO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHO)
            Me.columnTOTSUG = New Global.System.Data.DataColumn("TOTSUG", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSUG)
            Me.columnSTARCH = New Global.System.Data.DataColumn("STARCH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTARCH)
            Me.columnDFUN = New Global.System.Data.DataColumn("DFUN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDFUN)
            Me.columnCHOL = New Global.System.Data.DataColumn("CHOL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHOL)
            Me.columnK = New Global.System.Data.DataColumn("K", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnK)
            Me.columnCA = New Global.System.Data.DataColumn("CA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCA)
            Me.columnP = New Global.System.Data.DataColumn("P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP)
            Me.columnMG = New Global.System.Data.DataColumn("MG", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMG)
            Me.columnFE = New Global.System.Data.DataColumn("FE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFE)
            Me.columnZN = New Global.System.Data.DataColumn("ZN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZN)
            Me.columnRETEQ = New Global.System.Data.DataColumn("RETEQ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRETEQ)
            Me.columnRET = New Global.System.Data.DataColumn("RET", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRET)
            Me.columnBCAREQ = New Global.System.Data.DataColumn("BCAREQ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBCAREQ)
            Me.columnB1 = New Global.System.Data.DataColumn("B1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB1)
            Me.columnB2 = New Global.System.Data.DataColumn("B2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB2)
            Me.columnB3 = New Global.System.Data.DataColumn("B3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB3)
            Me.columnNIACEQ = New Global.System.Data.DataColumn("NIACEQ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNIACEQ)
            Me.columnNIACDER = New Global.System.Data.DataColumn("NIACDER", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNIACDER)
            Me.columnFOLTOT = New Global.System.Data.DataColumn("FOLTOT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOLTOT)
            Me.columnVITC = New Global.System.Data.DataColumn("VITC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVITC)
            Me.columnETOHM = New Global.System.Data.DataColumn("ETOHM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnETOHM)
            Me.columnTOTSATFD = New Global.System.Data.DataColumn("TOTSATFD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSATFD)
            Me.columnTOTMONOFD = New Global.System.Data.DataColumn("TOTMONOFD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTMONOFD)
            Me.columnTOTPOLYFD = New Global.System.Data.DataColumn("TOTPOLYFD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTPOLYFD)
            Me.columnSODIUM = New Global.System.Data.DataColumn("SODIUM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSODIUM)
            Me.columnAppointmentID.AllowDBNull = false
            Me.columnAppointmentID.DefaultValue = CType(0,Integer)
            Me.columnClientID.AllowDBNull = false
            Me.columnClientID.DefaultValue = CType(0,Integer)
            Me.columnAppointmentStartTime.AllowDBNull = false
            Me.columnMOIS.AllowDBNull = false
            Me.columnMOIS.DefaultValue = CType(0,Decimal)
            Me.columnENERGY.AllowDBNull = false
            Me.columnENERGY.DefaultValue = CType(0,Decimal)
            Me.columnENERGYDF.AllowDBNull = false
            Me.columnENERGYDF.DefaultValue = CType(0,Decimal)
            Me.columnPROT.AllowDBNull = false
            Me.columnPROT.DefaultValue = CType(0,Decimal)
            Me.columnFAT.AllowDBNull = false
            Me.columnFAT.DefaultValue = CType(0,Decimal)
            Me.columnCHO.AllowDBNull = false
            Me.columnCHO.DefaultValue = CType(0,Decimal)
            Me.columnTOTSUG.AllowDBNull = false
            Me.columnTOTSUG.DefaultValue = CType(0,Decimal)
            Me.columnSTARCH.AllowDBNull = false
            Me.columnSTARCH.DefaultValue = CType(0,Decimal)
            Me.columnDFUN.AllowDBNull = false
            Me.columnDFUN.DefaultValue = CType(0,Decimal)
            Me.columnCHOL.AllowDBNull = false
            Me.columnCHOL.DefaultValue = CType(0,Decimal)
            Me.columnK.AllowDBNull = false
            Me.columnK.DefaultValue = CType(0,Decimal)
            Me.columnCA.AllowDBNull = false
            Me.columnCA.DefaultValue = CType(0,Decimal)
            Me.columnP.AllowDBNull = false
            Me.columnP.DefaultValue = CType(0,Decimal)
            Me.columnMG.AllowDBNull = false
            Me.columnMG.DefaultValue = CType(0,Decimal)
            Me.columnFE.AllowDBNull = false
            Me.columnFE.DefaultValue = CType(0,Decimal)
            Me.columnZN.AllowDBNull = false
            Me.columnZN.DefaultValue = CType(0,Decimal)
            Me.columnRETEQ.AllowDBNull = false
            Me.columnRETEQ.DefaultValue = CType(0,Decimal)
            Me.columnRET.AllowDBNull = false
            Me.columnRET.DefaultValue = CType(0,Decimal)
            Me.columnBCAREQ.AllowDBNull = false
            Me.columnBCAREQ.DefaultValue = CType(0,Decimal)
            Me.columnB1.AllowDBNull = false
            Me.columnB1.DefaultValue = CType(0,Decimal)
            Me.columnB2.AllowDBNull = false
            Me.columnB2.DefaultValue = CType(0,Decimal)
            Me.columnB3.AllowDBNull = false
            Me.columnB3.DefaultValue = CType(0,Decimal)
            Me.columnNIACEQ.AllowDBNull = false
            Me.columnNIACEQ.DefaultValue = CType(0,Decimal)
            Me.columnNIACDER.AllowDBNull = false
            Me.columnNIACDER.DefaultValue = CType(0,Decimal)
            Me.columnFOLTOT.AllowDBNull = false
            Me.columnFOLTOT.DefaultValue = CType(0,Decimal)
            Me.columnVITC.AllowDBNull = false
            Me.columnVITC.DefaultValue = CType(0,Decimal)
            Me.columnETOHM.AllowDBNull = false
            Me.columnETOHM.DefaultValue = CType(0,Decimal)
            Me.columnTOTSATFD.AllowDBNull = false
            Me.columnTOTSATFD.DefaultValue = CType(0,Decimal)
            Me.columnTOTMONOFD.AllowDBNull = false
            Me.columnTOTMONOFD.DefaultValue = CType(0,Decimal)
            Me.columnTOTPOLYFD.AllowDBNull = false
            Me.columnTOTPOLYFD.DefaultValue = CType(0,Decimal)
            Me.columnSODIUM.AllowDBNull = false
            Me.columnSODIUM.DefaultValue = CType(0,Decimal)
            Me.Namespace = ""
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewvwClientFoodAnalysisTotalsRow() As vwClientFoodAnalysisTotalsRow
            Return CType(Me.NewRow,vwClientFoodAnalysisTotalsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New vwClientFoodAnalysisTotalsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(vwClientFoodAnalysisTotalsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.vwClientFoodAnalysisTotalsRowChangedEvent) Is Nothing) Then
                RaiseEvent vwClientFoodAnalysisTotalsRowChanged(Me, New vwClientFoodAnalysisTotalsRowChangeEvent(CType(e.Row,vwClientFoodAnalysisTotalsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.vwClientFoodAnalysisTotalsRowChangingEvent) Is Nothing) Then
                RaiseEvent vwClientFoodAnalysisTotalsRowChanging(Me, New vwClientFoodAnalysisTotalsRowChangeEvent(CType(e.Row,vwClientFoodAnalysisTotalsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.vwClientFoodAnalysisTotalsRowDeletedEvent) Is Nothing) Then
                RaiseEvent vwClientFoodAnalysisTotalsRowDeleted(Me, New vwClientFoodAnalysisTotalsRowChangeEvent(CType(e.Row,vwClientFoodAnalysisTotalsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.vwClientFoodAnalysisTotalsRowDeletingEvent) Is Nothing) Then
                RaiseEvent vwClientFoodAnalysisTotalsRowDeleting(Me, New vwClientFoodAnalysisTotalsRowChangeEvent(CType(e.Row,vwClientFoodAnalysisTotalsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovevwClientFoodAnalysisTotalsRow(ByVal row As vwClientFoodAnalysisTotalsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As vwClientFoodAnalysisTotalsDataSet = New vwClientFoodAnalysisTotalsDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "vwClientFoodAnalysisTotalsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class vwClientFoodAnalysisTotalsRow
        Inherits Global.System.Data.DataRow
        
        Private tablevwClientFoodAnalysisTotals As vwClientFoodAnalysisTotalsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablevwClientFoodAnalysisTotals = CType(Me.Table,vwClientFoodAnalysisTotalsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AppointmentID() As Integer
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.AppointmentIDColumn),Integer)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.AppointmentIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClientID() As Integer
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.ClientIDColumn),Integer)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.ClientIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AppointmentStartTime() As Date
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.AppointmentStartTimeColumn),Date)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.AppointmentStartTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MOIS() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.MOISColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.MOISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ENERGY() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.ENERGYColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.ENERGYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ENERGYDF() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.ENERGYDFColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.ENERGYDFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PROT() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.PROTColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.PROTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FAT() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.FATColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.FATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CHO() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.CHOColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.CHOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOTSUG() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.TOTSUGColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.TOTSUGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STARCH() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.STARCHColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.STARCHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DFUN() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.DFUNColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.DFUNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CHOL() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.CHOLColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.CHOLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.KColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.KColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CA() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.CAColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.CAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.PColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.PColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MG() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.MGColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.MGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FE() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.FEColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.FEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZN() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.ZNColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.ZNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RETEQ() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.RETEQColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.RETEQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RET() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.RETColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.RETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BCAREQ() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.BCAREQColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.BCAREQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property B1() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.B1Column),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.B1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property B2() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.B2Column),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.B2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property B3() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.B3Column),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.B3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NIACEQ() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.NIACEQColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.NIACEQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NIACDER() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.NIACDERColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.NIACDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FOLTOT() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.FOLTOTColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.FOLTOTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VITC() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.VITCColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.VITCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ETOHM() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.ETOHMColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.ETOHMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOTSATFD() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.TOTSATFDColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.TOTSATFDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOTMONOFD() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.TOTMONOFDColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.TOTMONOFDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOTPOLYFD() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.TOTPOLYFDColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.TOTPOLYFDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SODIUM() As Decimal
            Get
                Return CType(Me(Me.tablevwClientFoodAnalysisTotals.SODIUMColumn),Decimal)
            End Get
            Set
                Me(Me.tablevwClientFoodAnalysisTotals.SODIUMColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class vwClientFoodAnalysisTotalsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As vwClientFoodAnalysisTotalsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As vwClientFoodAnalysisTotalsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As vwClientFoodAnalysisTotalsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
End Class
