Partial Public Class AppointmentDayListCE
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientDataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientRow)
        
        Private columnFirstName As Global.System.Data.DataColumn
        
        Private columnLastName As Global.System.Data.DataColumn
        
        Private columnDateOfBirth As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnHealthFundMemberID As Global.System.Data.DataColumn
        
        Private columnMedicareNo As Global.System.Data.DataColumn
        
        Private columnSMS_Reminder As Global.System.Data.DataColumn
        
        Private columnEmail_Reminder As Global.System.Data.DataColumn
        
        Private columnPhone_Reminder As Global.System.Data.DataColumn
        
        Private columnClientLastUpdated As Global.System.Data.DataColumn
        
        Private columnClientLastUpdatedBy As Global.System.Data.DataColumn
        
        Private columnClientCreated As Global.System.Data.DataColumn
        
        Private columnClientCreatedBy As Global.System.Data.DataColumn
        
        Private columnDeceased As Global.System.Data.DataColumn
        
        Private columnPrivacyFormSigned As Global.System.Data.DataColumn
        
        Private columnClientPractitionerID As Global.System.Data.DataColumn
        
        Private columnOccupationDetails As Global.System.Data.DataColumn
        
        Private columnAppointmentQtyOnLoad As Global.System.Data.DataColumn
        
        Private columnClientGUID As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        Private columnMailingList As Global.System.Data.DataColumn
        
        Private columnClientEntryTypeID As Global.System.Data.DataColumn
        
        Private columnThirdPartyBillableGUID As Global.System.Data.DataColumn
        
        Private columnBenefitTypeGUID As Global.System.Data.DataColumn
        
        Private columnEthnicityGUID As Global.System.Data.DataColumn
        
        Private columnHealthFundGUID As Global.System.Data.DataColumn
        
        Private columnOccupationGUID As Global.System.Data.DataColumn
        
        Private columnPreferredPaymentTypeGUID As Global.System.Data.DataColumn
        
        Private columnClientTitleGUID As Global.System.Data.DataColumn
        
        Private columnMaritalStatusGUID As Global.System.Data.DataColumn
        
        Private columnMedicareExpiry As Global.System.Data.DataColumn
        
        Private columnLocked As Global.System.Data.DataColumn
        
        Private columnLockedByUserID As Global.System.Data.DataColumn
        
        Private columnLockedDateTime As Global.System.Data.DataColumn
        
        Private columnClientCustomText1 As Global.System.Data.DataColumn
        
        Private columnClientCustomText2 As Global.System.Data.DataColumn
        
        Private columnClientCustomCheck1 As Global.System.Data.DataColumn
        
        Private columnClientCustomCheck2 As Global.System.Data.DataColumn
        
        Private columnClientCustomCheck3 As Global.System.Data.DataColumn
        
        Private columnClientCustomCheck4 As Global.System.Data.DataColumn
        
        Private columnClientCustomCheck5 As Global.System.Data.DataColumn
        
        Private columnClientCustomDate1 As Global.System.Data.DataColumn
        
        Private columnClientCustomDate2 As Global.System.Data.DataColumn
        
        Private columnMedicareReferenceNumber As Global.System.Data.DataColumn
        
        Private columnMedicareDetailsLastVerifiedDate As Global.System.Data.DataColumn
        
        Private columnFriendlyClientID As Global.System.Data.DataColumn
        
        Private columnPreferredName As Global.System.Data.DataColumn
        
        Private columnRedFlag As Global.System.Data.DataColumn
        
        Private columnRedFlagNote As Global.System.Data.DataColumn
        
        Private columnlang_at_home As Global.System.Data.DataColumn
        
        Private columnlang_other As Global.System.Data.DataColumn
        
        Private columneng_level As Global.System.Data.DataColumn
        
        Private columnaboriginal As Global.System.Data.DataColumn
        
        Private columntorres_si As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientRowChanged As ClientRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientRowDeleting As ClientRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddClientRow( _
                    ByVal FirstName As String,  _
                    ByVal LastName As String,  _
                    ByVal DateOfBirth As Date,  _
                    ByVal Notes As String,  _
                    ByVal HealthFundMemberID As String,  _
                    ByVal MedicareNo As String,  _
                    ByVal SMS_Reminder As Boolean,  _
                    ByVal Email_Reminder As Boolean,  _
                    ByVal Phone_Reminder As Boolean,  _
                    ByVal ClientLastUpdated As Date,  _
                    ByVal ClientLastUpdatedBy As Integer,  _
                    ByVal ClientCreated As Date,  _
                    ByVal ClientCreatedBy As Integer,  _
                    ByVal Deceased As Boolean,  _
                    ByVal PrivacyFormSigned As Boolean,  _
                    ByVal ClientPractitionerID As Integer,  _
                    ByVal OccupationDetails As String,  _
                    ByVal AppointmentQtyOnLoad As Integer,  _
                    ByVal parentAppointmentsRowByAppointments_Client As AppointmentsRow,  _
                    ByVal Gender As String,  _
                    ByVal MailingList As Boolean,  _
                    ByVal ClientEntryTypeID As Integer,  _
                    ByVal ThirdPartyBillableGUID As System.Guid,  _
                    ByVal BenefitTypeGUID As System.Guid,  _
                    ByVal EthnicityGUID As System.Guid,  _
                    ByVal HealthFundGUID As System.Guid,  _
                    ByVal OccupationGUID As System.Guid,  _
                    ByVal PreferredPaymentTypeGUID As System.Guid,  _
                    ByVal ClientTitleGUID As System.Guid,  _
                    ByVal MaritalStatusGUID As System.Guid,  _
                    ByVal MedicareExpiry As String,  _
                    ByVal Locked As Boolean,  _
                    ByVal LockedByUserID As Integer,  _
                    ByVal LockedDateTime As Date,  _
                    ByVal ClientCustomText1 As String,  _
                    ByVal ClientCustomText2 As String,  _
                    ByVal ClientCustomCheck1 As Boolean,  _
                    ByVal ClientCustomCheck2 As Boolean,  _
                    ByVal ClientCustomCheck3 As Boolean,  _
                    ByVal ClientCustomCheck4 As Boolean,  _
                    ByVal ClientCustomCheck5 As Boolean,  _
                    ByVal ClientCustomDate1 As Date,  _
                    ByVal ClientCustomDate2 As Date,  _
                    ByVal MedicareReferenceNumber As Integer,  _
                    ByVal MedicareDetailsLastVerifiedDate As Date,  _
                    ByVal FriendlyClientID As String,  _
                    ByVal PreferredName As String,  _
                    ByVal RedFlag As Boolean,  _
                    ByVal RedFlagNote As String,  _
                    ByVal lang_at_home As String,  _
                    ByVal lang_other As String,  _
                    ByVal eng_level As String,  _
                    ByVal aboriginal As String,  _
                    ByVal torres_si As String) As ClientRow
            Dim rowClientRow As ClientRow = CType(Me.NewRow,ClientRow)
            Dim columnValuesArray() As Object = New Object() {FirstName, LastName, DateOfBirth, Notes, HealthFundMemberID, MedicareNo, SMS_Reminder, Email_Reminder, Phone_Reminder, ClientLastUpdated, ClientLastUpdatedBy, ClientCreated, ClientCreatedBy, Deceased, PrivacyFormSigned, ClientPractitionerID, OccupationDetails, AppointmentQtyOnLoad, Nothing, Gender, MailingList, ClientEntryTypeID, ThirdPartyBillableGUID, BenefitTypeGUID, EthnicityGUID, HealthFundGUID, OccupationGUID, PreferredPaymentTypeGUID, ClientTitleGUID, MaritalStatusGUID, MedicareExpiry, Locked, LockedByUserID, LockedDateTime, ClientCustomText1, ClientCustomText2, ClientCustomCheck1, ClientCustomCheck2, ClientCustomCheck3, ClientCustomCheck4, ClientCustomCheck5, ClientCustomDate1, ClientCustomDate2, MedicareReferenceNumber, MedicareDetailsLastVerifiedDate, FriendlyClientID, PreferredName, RedFlag, RedFlagNote, lang_at_home, lang_other, eng_level, aboriginal, torres_si}
            If (Not (parentAppointmentsRowByAppointments_Client) Is Nothing) Then
                columnValuesArray(18) = parentAppointmentsRowByAppointments_Client(27)
            End If
            rowClientRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByClientGUID(ByVal ClientGUID As System.Guid) As ClientRow
            Return CType(Me.Rows.Find(New Object() {ClientGUID}),ClientRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientDataTable = CType(MyBase.Clone,ClientDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnHealthFundMemberID = MyBase.Columns("HealthFundMemberID")
            Me.columnMedicareNo = MyBase.Columns("MedicareNo")
            Me.columnSMS_Reminder = MyBase.Columns("SMS_Reminder")
            Me.columnEmail_Reminder = MyBase.Columns("Email_Reminder")
            Me.columnPhone_Reminder = MyBase.Columns("Phone_Reminder")
            Me.columnClientLastUpdated = MyBase.Columns("ClientLastUpdated")
            Me.columnClientLastUpdatedBy = MyBase.Columns("ClientLastUpdatedBy")
            Me.columnClientCreated = MyBase.Columns("ClientCreated")
            Me.columnClientCreatedBy = MyBase.Columns("ClientCreatedBy")
            Me.columnDeceased = MyBase.Columns("Deceased")
            Me.columnPrivacyFormSigned = MyBase.Columns("PrivacyFormSigned")
            Me.columnClientPractitionerID = MyBase.Columns("ClientPractitionerID")
            Me.columnOccupationDetails = MyBase.Columns("OccupationDetails")
            Me.columnAppointmentQtyOnLoad = MyBase.Columns("AppointmentQtyOnLoad")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnMailingList = MyBase.Columns("MailingList")
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnThirdPartyBillableGUID = MyBase.Columns("ThirdPartyBillableGUID")
            Me.columnBenefitTypeGUID = MyBase.Columns("BenefitTypeGUID")
            Me.columnEthnicityGUID = MyBase.Columns("EthnicityGUID")
            Me.columnHealthFundGUID = MyBase.Columns("HealthFundGUID")
            Me.columnOccupationGUID = MyBase.Columns("OccupationGUID")
            Me.columnPreferredPaymentTypeGUID = MyBase.Columns("PreferredPaymentTypeGUID")
            Me.columnClientTitleGUID = MyBase.Columns("ClientTitleGUID")
            Me.columnMaritalStatusGUID = MyBase.Columns("MaritalStatusGUID")
            Me.columnMedicareExpiry = MyBase.Columns("MedicareExpiry")
            Me.columnLocked = MyBase.Columns("Locked")
            Me.columnLockedByUserID = MyBase.Columns("LockedByUserID")
            Me.columnLockedDateTime = MyBase.Columns("LockedDateTime")
            Me.columnClientCustomText1 = MyBase.Columns("ClientCustomText1")
            Me.columnClientCustomText2 = MyBase.Columns("ClientCustomText2")
            Me.columnClientCustomCheck1 = MyBase.Columns("ClientCustomCheck1")
            Me.columnClientCustomCheck2 = MyBase.Columns("ClientCustomCheck2")
            Me.columnClientCustomCheck3 = MyBase.Columns("ClientCustomCheck3")
            Me.columnClientCustomCheck4 = MyBase.Columns("ClientCustomCheck4")
            Me.columnClientCustomCheck5 = MyBase.Columns("ClientCustomCheck5")
            Me.columnClientCustomDate1 = MyBase.Columns("ClientCustomDate1")
            Me.columnClientCustomDate2 = MyBase.Columns("ClientCustomDate2")
            Me.columnMedicareReferenceNumber = MyBase.Columns("MedicareReferenceNumber")
            Me.columnMedicareDetailsLastVerifiedDate = MyBase.Columns("MedicareDetailsLastVerifiedDate")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
            Me.columnRedFlag = MyBase.Columns("RedFlag")
            Me.columnRedFlagNote = MyBase.Columns("RedFlagNote")
            Me.columnlang_at_home = MyBase.Columns("lang_at_home")
            Me.columnlang_other = MyBase.Columns("lang_other")
            Me.columneng_level = MyBase.Columns("eng_level")
            Me.columnaboriginal = MyBase.Columns("aboriginal")
            Me.columntorres_si = MyBase.Columns("torres_si")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnFirstName = New Global.System.Data.DataColumn("FirstName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New Global.System.Data.DataColumn("LastName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnDateOfBirth = New Global.System.Data.DataColumn("DateOfBirth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOfBirth)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnHealthFundMemberID = New Global.System.Data.DataColumn("HealthFundMemberID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHealthFundMemberID)
            Me.columnMedicareNo = New Global.System.Data.DataColumn("MedicareNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicareNo)
            Me.columnSMS_Reminder = New Global.System.Data.DataColumn("SMS_Reminder", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMS_Reminder)
            Me.columnEmail_Reminder = New Global.System.Data.DataColumn("Email_Reminder", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmail_Reminder)
            Me.columnPhone_Reminder = New Global.System.Data.DataColumn("Phone_Reminder", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhone_Reminder)
            Me.columnClientLastUpdated = New Global.System.Data.DataColumn("ClientLastUpdated", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientLastUpdated)
            Me.columnClientLastUpdatedBy = New Global.System.Data.DataColumn("ClientLastUpdatedBy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientLastUpdatedBy)
            Me.columnClientCreated = New Global.System.Data.DataColumn("ClientCreated", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCreated)
            Me.columnClientCreatedBy = New Global.System.Data.DataColumn("ClientCreatedBy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCreatedBy)
            Me.columnDeceased = New Global.System.Data.DataColumn("Deceased", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeceased)
            Me.columnPrivacyFormSigned = New Global.System.Data.DataColumn("PrivacyFormSigned", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrivacyFormSigned)
            Me.columnClientPractitionerID = New Global.System.Data.DataColumn("ClientPractitionerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientPractitionerID)
            Me.columnOccupationDetails = New Global.System.Data.DataColumn("OccupationDetails", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupationDetails)
            Me.columnAppointmentQtyOnLoad = New Global.System.Data.DataColumn("AppointmentQtyOnLoad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppointmentQtyOnLoad)
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnGender = New Global.System.Data.DataColumn("Gender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columnMailingList = New Global.System.Data.DataColumn("MailingList", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailingList)
            Me.columnClientEntryTypeID = New Global.System.Data.DataColumn("ClientEntryTypeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientEntryTypeID)
            Me.columnThirdPartyBillableGUID = New Global.System.Data.DataColumn("ThirdPartyBillableGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThirdPartyBillableGUID)
            Me.columnBenefitTypeGUID = New Global.System.Data.DataColumn("BenefitTypeGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBenefitTypeGUID)
            Me.columnEthnicityGUID = New Global.System.Data.DataColumn("EthnicityGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEthnicityGUID)
            Me.columnHealthFundGUID = New Global.System.Data.DataColumn("HealthFundGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHealthFundGUID)
            Me.columnOccupationGUID = New Global.System.Data.DataColumn("OccupationGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOccupationGUID)
            Me.columnPreferredPaymentTypeGUID = New Global.System.Data.DataColumn("PreferredPaymentTypeGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreferredPaymentTypeGUID)
            Me.columnClientTitleGUID = New Global.System.Data.DataColumn("ClientTitleGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientTitleGUID)
            Me.columnMaritalStatusGUID = New Global.System.Data.DataColumn("MaritalStatusGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaritalStatusGUID)
            Me.columnMedicareExpiry = New Global.System.Data.DataColumn("MedicareExpiry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicareExpiry)
            Me.columnLocked = New Global.System.Data.DataColumn("Locked", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocked)
            Me.columnLockedByUserID = New Global.System.Data.DataColumn("LockedByUserID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLockedByUserID)
            Me.columnLockedDateTime = New Global.System.Data.DataColumn("LockedDateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLockedDateTime)
            Me.columnClientCustomText1 = New Global.System.Data.DataColumn("ClientCustomText1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomText1)
            Me.columnClientCustomText2 = New Global.System.Data.DataColumn("ClientCustomText2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomText2)
            Me.columnClientCustomCheck1 = New Global.System.Data.DataColumn("ClientCustomCheck1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomCheck1)
            Me.columnClientCustomCheck2 = New Global.System.Data.DataColumn("ClientCustomCheck2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomCheck2)
            Me.columnClientCustomCheck3 = New Global.System.Data.DataColumn("ClientCustomCheck3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomCheck3)
            Me.columnClientCustomCheck4 = New Global.System.Data.DataColumn("ClientCustomCheck4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomCheck4)
            Me.columnClientCustomCheck5 = New Global.System.Data.DataColumn("ClientCustomCheck5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomCheck5)
            Me.columnClientCustomDate1 = New Global.System.Data.DataColumn("ClientCustomDate1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomDate1)
            Me.columnClientCustomDate2 = New Global.System.Data.DataColumn("ClientCustomDate2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientCustomDate2)
            Me.columnMedicareReferenceNumber = New Global.System.Data.DataColumn("MedicareReferenceNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicareReferenceNumber)
            Me.columnMedicareDetailsLastVerifiedDate = New Global.System.Data.DataColumn("MedicareDetailsLastVerifiedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicareDetailsLastVerifiedDate)
            Me.columnFriendlyClientID = New Global.System.Data.DataColumn("FriendlyClientID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New Global.System.Data.DataColumn("PreferredName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreferredName)
            Me.columnRedFlag = New Global.System.Data.DataColumn("RedFlag", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRedFlag)
            Me.columnRedFlagNote = New Global.System.Data.DataColumn("RedFlagNote", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRedFlagNote)
            Me.columnlang_at_home = New Global.System.Data.DataColumn("lang_at_home", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlang_at_home)
            Me.columnlang_other = New Global.System.Data.DataColumn("lang_other", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlang_other)
            Me.columneng_level = New Global.System.Data.DataColumn("eng_level", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneng_level)
            Me.columnaboriginal = New Global.System.Data.DataColumn("aboriginal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaboriginal)
            Me.columntorres_si = New Global.System.Data.DataColumn("torres_si", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntorres_si)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnClientGUID}, true))
            Me.columnFirstName.AllowDBNull = false
            Me.columnFirstName.MaxLength = 50
            Me.columnLastName.AllowDBNull = false
            Me.columnLastName.MaxLength = 50
            Me.columnNotes.MaxLength = 2147483647
            Me.columnHealthFundMemberID.MaxLength = 20
            Me.columnMedicareNo.MaxLength = 20
            Me.columnOccupationDetails.MaxLength = 2147483647
            Me.columnClientGUID.AllowDBNull = false
            Me.columnClientGUID.Unique = true
            Me.columnGender.MaxLength = 1
            Me.columnMedicareExpiry.MaxLength = 20
            Me.columnClientCustomText1.MaxLength = 200
            Me.columnClientCustomText2.MaxLength = 200
            Me.columnFriendlyClientID.MaxLength = 20
            Me.columnPreferredName.MaxLength = 50
            Me.columnRedFlagNote.MaxLength = 600
            Me.columnlang_at_home.MaxLength = 20
            Me.columnlang_other.MaxLength = 100
            Me.columneng_level.MaxLength = 20
            Me.columnaboriginal.MaxLength = 10
            Me.columntorres_si.MaxLength = 10
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow,ClientRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveClientRow(ByVal row As ClientRow)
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
            attribute2.FixedValue = "ClientDataTable"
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
    
End Class
