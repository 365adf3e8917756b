Option Strict Off
Option Explicit On

Partial Public Class AppointmentDayListCE
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PostcodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of PostcodeRow)
        
        Private columnSuburb As Global.System.Data.DataColumn
        
        Private columnStateID As Global.System.Data.DataColumn
        
        Private columnPostcode As Global.System.Data.DataColumn
        
        Private columnPostcodeGUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSuburb = New Global.System.Data.DataColumn("Suburb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuburb)
            Me.columnStateID = New Global.System.Data.DataColumn("StateID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStateID)
            Me.columnPostcode = New Global.System.Data.DataColumn("Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostcode)
            Me.columnPostcodeGUID = New Global.System.Data.DataColumn("PostcodeGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostcodeGUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnPostcodeGUID}, true))
            Me.columnSuburb.AllowDBNull = false
            Me.columnSuburb.MaxLength = 50
            Me.columnStateID.AllowDBNull = false
            Me.columnPostcode.AllowDBNull = false
            Me.columnPostcode.MaxLength = 10
            Me.columnPostcodeGUID.AllowDBNull = false
            Me.columnPostcodeGUID.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewPostcodeRow() As PostcodeRow
            Return CType(Me.NewRow,PostcodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PostcodeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PostcodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PostcodeRowChangedEvent) Is Nothing) Then
                RaiseEvent PostcodeRowChanged(Me, New PostcodeRowChangeEvent(CType(e.Row,PostcodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PostcodeRowChangingEvent) Is Nothing) Then
                RaiseEvent PostcodeRowChanging(Me, New PostcodeRowChangeEvent(CType(e.Row,PostcodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PostcodeRowDeletedEvent) Is Nothing) Then
                RaiseEvent PostcodeRowDeleted(Me, New PostcodeRowChangeEvent(CType(e.Row,PostcodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PostcodeRowDeletingEvent) Is Nothing) Then
                RaiseEvent PostcodeRowDeleting(Me, New PostcodeRowChangeEvent(CType(e.Row,PostcodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovePostcodeRow(ByVal row As PostcodeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As AppointmentDayListCE = New AppointmentDayListCE
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PostcodeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ReferrersDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReferrersRow)
        
        Private columnReferrerFirstName As Global.System.Data.DataColumn
        
        Private columnReferrerLastName As Global.System.Data.DataColumn
        
        Private columnReferrerOrganisation As Global.System.Data.DataColumn
        
        Private columnReferrerCreated As Global.System.Data.DataColumn
        
        Private columnReferrerPhone1 As Global.System.Data.DataColumn
        
        Private columnReferrerPhone2 As Global.System.Data.DataColumn
        
        Private columnReferrerFax As Global.System.Data.DataColumn
        
        Private columnReferrerAddressLine1 As Global.System.Data.DataColumn
        
        Private columnReferrerAddressLine2 As Global.System.Data.DataColumn
        
        Private columnReferrerProviderID As Global.System.Data.DataColumn
        
        Private columnReferrerEmail As Global.System.Data.DataColumn
        
        Private columnReferrerGUID As Global.System.Data.DataColumn
        
        Private columnReferralSourceGUID As Global.System.Data.DataColumn
        
        Private columnReferrerTitleGUID As Global.System.Data.DataColumn
        
        Private columnReferrerPostcodeGUID As Global.System.Data.DataColumn
        
        Private columnArgusEmailAddress As Global.System.Data.DataColumn
        
        Private columnReferrerSecureMessagingProvider As Global.System.Data.DataColumn
        
        Private columnReferralNetUserID As Global.System.Data.DataColumn
        
        Private columnMedicalObjectsUserID As Global.System.Data.DataColumn
        
        Private columnReferrerInactive As Global.System.Data.DataColumn
        
        Private columnReferrerATAPSCode As Global.System.Data.DataColumn
        
        Private columnReferrerATAPSType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Referrers"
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
        Public ReadOnly Property ReferrerFirstNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerFirstName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerLastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerLastName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerOrganisationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerOrganisation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerCreatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerCreated
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerPhone1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerPhone1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerPhone2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerPhone2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerFaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerFax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerAddressLine1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerAddressLine1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerAddressLine2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerAddressLine2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerProviderIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerProviderID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerEmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferralSourceGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralSourceGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerTitleGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerTitleGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerPostcodeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerPostcodeGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ArgusEmailAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgusEmailAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerSecureMessagingProviderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerSecureMessagingProvider
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferralNetUserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferralNetUserID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MedicalObjectsUserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicalObjectsUserID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerInactiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerInactive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerATAPSCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerATAPSCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReferrerATAPSTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferrerATAPSType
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferrersRow
            Get
                Return CType(Me.Rows(index),ReferrersRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReferrersRowChanging As ReferrersRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReferrersRowChanged As ReferrersRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReferrersRowDeleting As ReferrersRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReferrersRowDeleted As ReferrersRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddReferrersRow(ByVal row As ReferrersRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddReferrersRow( _
                    ByVal ReferrerFirstName As String,  _
                    ByVal ReferrerLastName As String,  _
                    ByVal ReferrerOrganisation As String,  _
                    ByVal ReferrerCreated As Date,  _
                    ByVal ReferrerPhone1 As String,  _
                    ByVal ReferrerPhone2 As String,  _
                    ByVal ReferrerFax As String,  _
                    ByVal ReferrerAddressLine1 As String,  _
                    ByVal ReferrerAddressLine2 As String,  _
                    ByVal ReferrerProviderID As String,  _
                    ByVal ReferrerEmail As String,  _
                    ByVal parentReferralRowByReferral_Referrers As ReferralRow,  _
                    ByVal ReferralSourceGUID As Global.System.Guid,  _
                    ByVal ReferrerTitleGUID As Global.System.Guid,  _
                    ByVal ReferrerPostcodeGUID As Global.System.Guid,  _
                    ByVal ArgusEmailAddress As String,  _
                    ByVal ReferrerSecureMessagingProvider As String,  _
                    ByVal ReferralNetUserID As String,  _
                    ByVal MedicalObjectsUserID As String,  _
                    ByVal ReferrerInactive As Boolean,  _
                    ByVal ReferrerATAPSCode As String,  _
                    ByVal ReferrerATAPSType As String) As ReferrersRow
            Dim rowReferrersRow As ReferrersRow = CType(Me.NewRow,ReferrersRow)
            Dim columnValuesArray() As Object = New Object() {ReferrerFirstName, ReferrerLastName, ReferrerOrganisation, ReferrerCreated, ReferrerPhone1, ReferrerPhone2, ReferrerFax, ReferrerAddressLine1, ReferrerAddressLine2, ReferrerProviderID, ReferrerEmail, Nothing, ReferralSourceGUID, ReferrerTitleGUID, ReferrerPostcodeGUID, ArgusEmailAddress, ReferrerSecureMessagingProvider, ReferralNetUserID, MedicalObjectsUserID, ReferrerInactive, ReferrerATAPSCode, ReferrerATAPSType}
            If (Not (parentReferralRowByReferral_Referrers) Is Nothing) Then
                columnValuesArray(11) = parentReferralRowByReferral_Referrers(13)
            End If
            rowReferrersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReferrersRow)
            Return rowReferrersRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByReferrerGUID(ByVal ReferrerGUID As Global.System.Guid) As ReferrersRow
            Return CType(Me.Rows.Find(New Object() {ReferrerGUID}),ReferrersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReferrersDataTable = CType(MyBase.Clone,ReferrersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReferrersDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnReferrerFirstName = MyBase.Columns("ReferrerFirstName")
            Me.columnReferrerLastName = MyBase.Columns("ReferrerLastName")
            Me.columnReferrerOrganisation = MyBase.Columns("ReferrerOrganisation")
            Me.columnReferrerCreated = MyBase.Columns("ReferrerCreated")
            Me.columnReferrerPhone1 = MyBase.Columns("ReferrerPhone1")
            Me.columnReferrerPhone2 = MyBase.Columns("ReferrerPhone2")
            Me.columnReferrerFax = MyBase.Columns("ReferrerFax")
            Me.columnReferrerAddressLine1 = MyBase.Columns("ReferrerAddressLine1")
            Me.columnReferrerAddressLine2 = MyBase.Columns("ReferrerAddressLine2")
            Me.columnReferrerProviderID = MyBase.Columns("ReferrerProviderID")
            Me.columnReferrerEmail = MyBase.Columns("ReferrerEmail")
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferralSourceGUID = MyBase.Columns("ReferralSourceGUID")
            Me.columnReferrerTitleGUID = MyBase.Columns("ReferrerTitleGUID")
            Me.columnReferrerPostcodeGUID = MyBase.Columns("ReferrerPostcodeGUID")
            Me.columnArgusEmailAddress = MyBase.Columns("ArgusEmailAddress")
            Me.columnReferrerSecureMessagingProvider = MyBase.Columns("ReferrerSecureMessagingProvider")
            Me.columnReferralNetUserID = MyBase.Columns("ReferralNetUserID")
            Me.columnMedicalObjectsUserID = MyBase.Columns("MedicalObjectsUserID")
            Me.columnReferrerInactive = MyBase.Columns("ReferrerInactive")
            Me.columnReferrerATAPSCode = MyBase.Columns("ReferrerATAPSCode")
            Me.columnReferrerATAPSType = MyBase.Columns("ReferrerATAPSType")
        End Sub
        
    End Class
    
End Class
