Option Strict Off
Option Explicit On

Partial Public Class AppointmentDayListCE
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class ReferralDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReferralRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnReferralDetails = MyBase.Columns("ReferralDetails")
            Me.columnReferralDate = MyBase.Columns("ReferralDate")
            Me.columnReferralDurationMonths = MyBase.Columns("ReferralDurationMonths")
            Me.columnReferralDurationNoOfVisits = MyBase.Columns("ReferralDurationNoOfVisits")
            Me.columnInsuranceTypeID = MyBase.Columns("InsuranceTypeID")
            Me.columnIsCurrentReferral = MyBase.Columns("IsCurrentReferral")
            Me.columnReferralGUID = MyBase.Columns("ReferralGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnEAPReferralNumber = MyBase.Columns("EAPReferralNumber")
            Me.columnEAPReferralQtyUsed = MyBase.Columns("EAPReferralQtyUsed")
            Me.columnReferralOrderNo = MyBase.Columns("ReferralOrderNo")
            Me.columnReferralATAPSNo = MyBase.Columns("ReferralATAPSNo")
            Me.columnReferralReasonGUID = MyBase.Columns("ReferralReasonGUID")
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnlives_alone = MyBase.Columns("lives_alone")
            Me.columnlow_income = MyBase.Columns("low_income")
            Me.columneducation = MyBase.Columns("education")
            Me.columnadditional_sessions = MyBase.Columns("additional_sessions")
            Me.columnconclusion = MyBase.Columns("conclusion")
            Me.columnicd_other = MyBase.Columns("icd_other")
            Me.columnicd_unknown = MyBase.Columns("icd_unknown")
            Me.columnicd_f1 = MyBase.Columns("icd_f1")
            Me.columnicd_f2 = MyBase.Columns("icd_f2")
            Me.columnicd_f3 = MyBase.Columns("icd_f3")
            Me.columnicd_f4 = MyBase.Columns("icd_f4")
            Me.columnicd_f5 = MyBase.Columns("icd_f5")
            Me.columnst_diagnosis = MyBase.Columns("st_diagnosis")
            Me.columnst_psycho_ed = MyBase.Columns("st_psycho_ed")
            Me.columnst_cbt_behaviour = MyBase.Columns("st_cbt_behaviour")
            Me.columnst_cbt_cognitive = MyBase.Columns("st_cbt_cognitive")
            Me.columnst_cbt_relaxation = MyBase.Columns("st_cbt_relaxation")
            Me.columnst_cbt_skills = MyBase.Columns("st_cbt_skills")
            Me.columnst_cbt_other = MyBase.Columns("st_cbt_other")
            Me.columnst_interpersonal = MyBase.Columns("st_interpersonal")
            Me.columnst_other = MyBase.Columns("st_other")
            Me.columnst_narrative = MyBase.Columns("st_narrative")
            Me.columnmed_benzo = MyBase.Columns("med_benzo")
            Me.columnmed_antidep = MyBase.Columns("med_antidep")
            Me.columnmed_mood = MyBase.Columns("med_mood")
            Me.columnprevious_care = MyBase.Columns("previous_care")
            Me.columnmed_pheno = MyBase.Columns("med_pheno")
            Me.columnreferral_type = MyBase.Columns("referral_type")
            Me.columnicd_no_formal_diagnosis = MyBase.Columns("icd_no_formal_diagnosis")
            Me.columnbirth_date = MyBase.Columns("birth_date")
            Me.columndue_birth_date = MyBase.Columns("due_birth_date")
            Me.columnst_family_therapy = MyBase.Columns("st_family_therapy")
            Me.columnst_parent_behaviour = MyBase.Columns("st_parent_behaviour")
            Me.columnst_play_therapy = MyBase.Columns("st_play_therapy")
            Me.columnreferrer_type = MyBase.Columns("referrer_type")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnReferralDetails = New Global.System.Data.DataColumn("ReferralDetails", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralDetails)
            Me.columnReferralDate = New Global.System.Data.DataColumn("ReferralDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralDate)
            Me.columnReferralDurationMonths = New Global.System.Data.DataColumn("ReferralDurationMonths", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralDurationMonths)
            Me.columnReferralDurationNoOfVisits = New Global.System.Data.DataColumn("ReferralDurationNoOfVisits", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralDurationNoOfVisits)
            Me.columnInsuranceTypeID = New Global.System.Data.DataColumn("InsuranceTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInsuranceTypeID)
            Me.columnIsCurrentReferral = New Global.System.Data.DataColumn("IsCurrentReferral", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCurrentReferral)
            Me.columnReferralGUID = New Global.System.Data.DataColumn("ReferralGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralGUID)
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnEAPReferralNumber = New Global.System.Data.DataColumn("EAPReferralNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAPReferralNumber)
            Me.columnEAPReferralQtyUsed = New Global.System.Data.DataColumn("EAPReferralQtyUsed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAPReferralQtyUsed)
            Me.columnReferralOrderNo = New Global.System.Data.DataColumn("ReferralOrderNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralOrderNo)
            Me.columnReferralATAPSNo = New Global.System.Data.DataColumn("ReferralATAPSNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralATAPSNo)
            Me.columnReferralReasonGUID = New Global.System.Data.DataColumn("ReferralReasonGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferralReasonGUID)
            Me.columnReferrerGUID = New Global.System.Data.DataColumn("ReferrerGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferrerGUID)
            Me.columnlives_alone = New Global.System.Data.DataColumn("lives_alone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlives_alone)
            Me.columnlow_income = New Global.System.Data.DataColumn("low_income", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlow_income)
            Me.columneducation = New Global.System.Data.DataColumn("education", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneducation)
            Me.columnadditional_sessions = New Global.System.Data.DataColumn("additional_sessions", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditional_sessions)
            Me.columnconclusion = New Global.System.Data.DataColumn("conclusion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconclusion)
            Me.columnicd_other = New Global.System.Data.DataColumn("icd_other", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_other)
            Me.columnicd_unknown = New Global.System.Data.DataColumn("icd_unknown", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_unknown)
            Me.columnicd_f1 = New Global.System.Data.DataColumn("icd_f1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_f1)
            Me.columnicd_f2 = New Global.System.Data.DataColumn("icd_f2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_f2)
            Me.columnicd_f3 = New Global.System.Data.DataColumn("icd_f3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_f3)
            Me.columnicd_f4 = New Global.System.Data.DataColumn("icd_f4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_f4)
            Me.columnicd_f5 = New Global.System.Data.DataColumn("icd_f5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_f5)
            Me.columnst_diagnosis = New Global.System.Data.DataColumn("st_diagnosis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_diagnosis)
            Me.columnst_psycho_ed = New Global.System.Data.DataColumn("st_psycho_ed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_psycho_ed)
            Me.columnst_cbt_behaviour = New Global.System.Data.DataColumn("st_cbt_behaviour", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_cbt_behaviour)
            Me.columnst_cbt_cognitive = New Global.System.Data.DataColumn("st_cbt_cognitive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_cbt_cognitive)
            Me.columnst_cbt_relaxation = New Global.System.Data.DataColumn("st_cbt_relaxation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_cbt_relaxation)
            Me.columnst_cbt_skills = New Global.System.Data.DataColumn("st_cbt_skills", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_cbt_skills)
            Me.columnst_cbt_other = New Global.System.Data.DataColumn("st_cbt_other", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_cbt_other)
            Me.columnst_interpersonal = New Global.System.Data.DataColumn("st_interpersonal", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_interpersonal)
            Me.columnst_other = New Global.System.Data.DataColumn("st_other", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_other)
            Me.columnst_narrative = New Global.System.Data.DataColumn("st_narrative", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_narrative)
            Me.columnmed_benzo = New Global.System.Data.DataColumn("med_benzo", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmed_benzo)
            Me.columnmed_antidep = New Global.System.Data.DataColumn("med_antidep", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmed_antidep)
            Me.columnmed_mood = New Global.System.Data.DataColumn("med_mood", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmed_mood)
            Me.columnprevious_care = New Global.System.Data.DataColumn("previous_care", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprevious_care)
            Me.columnmed_pheno = New Global.System.Data.DataColumn("med_pheno", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmed_pheno)
            Me.columnreferral_type = New Global.System.Data.DataColumn("referral_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreferral_type)
            Me.columnicd_no_formal_diagnosis = New Global.System.Data.DataColumn("icd_no_formal_diagnosis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnicd_no_formal_diagnosis)
            Me.columnbirth_date = New Global.System.Data.DataColumn("birth_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbirth_date)
            Me.columndue_birth_date = New Global.System.Data.DataColumn("due_birth_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndue_birth_date)
            Me.columnst_family_therapy = New Global.System.Data.DataColumn("st_family_therapy", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_family_therapy)
            Me.columnst_parent_behaviour = New Global.System.Data.DataColumn("st_parent_behaviour", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_parent_behaviour)
            Me.columnst_play_therapy = New Global.System.Data.DataColumn("st_play_therapy", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_play_therapy)
            Me.columnreferrer_type = New Global.System.Data.DataColumn("referrer_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreferrer_type)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnReferralGUID}, true))
            Me.columnReferralDetails.MaxLength = 2147483647
            Me.columnIsCurrentReferral.AllowDBNull = false
            Me.columnReferralGUID.AllowDBNull = false
            Me.columnReferralGUID.Unique = true
            Me.columnClientGUID.AllowDBNull = false
            Me.columnEAPReferralNumber.MaxLength = 50
            Me.columnReferralOrderNo.MaxLength = 50
            Me.columnReferralATAPSNo.MaxLength = 50
            Me.columnlives_alone.MaxLength = 10
            Me.columnlow_income.MaxLength = 10
            Me.columneducation.MaxLength = 50
            Me.columnconclusion.MaxLength = 50
            Me.columnicd_other.MaxLength = 2147483647
            Me.columnst_cbt_other.MaxLength = 2147483647
            Me.columnst_other.MaxLength = 2147483647
            Me.columnprevious_care.MaxLength = 10
            Me.columnreferral_type.MaxLength = 50
            Me.columnreferrer_type.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewReferralRow() As ReferralRow
            Return CType(Me.NewRow,ReferralRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReferralRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReferralRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ReferralRowChangedEvent) Is Nothing) Then
                RaiseEvent ReferralRowChanged(Me, New ReferralRowChangeEvent(CType(e.Row,ReferralRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ReferralRowChangingEvent) Is Nothing) Then
                RaiseEvent ReferralRowChanging(Me, New ReferralRowChangeEvent(CType(e.Row,ReferralRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ReferralRowDeletedEvent) Is Nothing) Then
                RaiseEvent ReferralRowDeleted(Me, New ReferralRowChangeEvent(CType(e.Row,ReferralRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ReferralRowDeletingEvent) Is Nothing) Then
                RaiseEvent ReferralRowDeleting(Me, New ReferralRowChangeEvent(CType(e.Row,ReferralRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveReferralRow(ByVal row As ReferralRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As AppointmentDayListCE = New AppointmentDayListCE()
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
            attribute2.FixedValue = "ReferralDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PostcodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of PostcodeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Postcode"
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
        Public ReadOnly Property SuburbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StateIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PostcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PostcodeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostcodeGUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As PostcodeRow
            Get
                Return CType(Me.Rows(index),PostcodeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PostcodeRowChanging As PostcodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PostcodeRowChanged As PostcodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PostcodeRowDeleting As PostcodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PostcodeRowDeleted As PostcodeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddPostcodeRow(ByVal row As PostcodeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddPostcodeRow(ByVal Suburb As String, ByVal StateID As Integer, ByVal Postcode As String, ByVal parentAddressRowByAddress_Postcode As AddressRow) As PostcodeRow
            Dim rowPostcodeRow As PostcodeRow = CType(Me.NewRow,PostcodeRow)
            Dim columnValuesArray() As Object = New Object() {Suburb, StateID, Postcode, Nothing}
            If (Not (parentAddressRowByAddress_Postcode) Is Nothing) Then
                columnValuesArray(3) = parentAddressRowByAddress_Postcode(5)
            End If
            rowPostcodeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPostcodeRow)
            Return rowPostcodeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByPostcodeGUID(ByVal PostcodeGUID As Global.System.Guid) As PostcodeRow
            Return CType(Me.Rows.Find(New Object() {PostcodeGUID}),PostcodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PostcodeDataTable = CType(MyBase.Clone,PostcodeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PostcodeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
        End Sub
        
    End Class
    
End Class
