Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientDetailsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnClientGUID As Global.System.Data.DataColumn
        
        Private columnFriendlyClientID As Global.System.Data.DataColumn
        
        Private columnFirstName As Global.System.Data.DataColumn
        
        Private columnLastName As Global.System.Data.DataColumn
        
        Private columnClientFirstLastName As Global.System.Data.DataColumn
        
        Private columnClientLastFirstName As Global.System.Data.DataColumn
        
        Private columnPreferredName As Global.System.Data.DataColumn
        
        Private columnDateOfBirth As Global.System.Data.DataColumn
        
        Private columnClientAge As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnOccupationGUID As Global.System.Data.DataColumn
        
        Private columnHealthFundGUID As Global.System.Data.DataColumn
        
        Private columnHealthFundMemberID As Global.System.Data.DataColumn
        
        Private columnMedicareNo As Global.System.Data.DataColumn
        
        Private columnMedicareExpiry As Global.System.Data.DataColumn
        
        Private columnSMS_Reminder As Global.System.Data.DataColumn
        
        Private columnEmail_Reminder As Global.System.Data.DataColumn
        
        Private columnPhone_Reminder As Global.System.Data.DataColumn
        
        Private columnClientTitleGUID As Global.System.Data.DataColumn
        
        Private columnClientTitle As Global.System.Data.DataColumn
        
        Private columnPreferredPaymentTypeGUID As Global.System.Data.DataColumn
        
        Private columnClientLastUpdated As Global.System.Data.DataColumn
        
        Private columnClientLastUpdatedBy As Global.System.Data.DataColumn
        
        Private columnClientCreated As Global.System.Data.DataColumn
        
        Private columnClientCreatedBy As Global.System.Data.DataColumn
        
        Private columnDeceased As Global.System.Data.DataColumn
        
        Private columnPrivacyFormSigned As Global.System.Data.DataColumn
        
        Private columnBenefitTypeGUID As Global.System.Data.DataColumn
        
        Private columnClientPractitionerID As Global.System.Data.DataColumn
        
        Private columnOccupationDetails As Global.System.Data.DataColumn
        
        Private columnAppointmentQtyOnLoad As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        Private columnFirstAppointmentDate As Global.System.Data.DataColumn
        
        Private columnLastAppointmentDate As Global.System.Data.DataColumn
        
        Private columnAppointmentQty As Global.System.Data.DataColumn
        
        Private columnAppointmentsAttended As Global.System.Data.DataColumn
        
        Private columnMailingList As Global.System.Data.DataColumn
        
        Private columnClientEntryTypeID As Global.System.Data.DataColumn
        
        Private columnThirdPartyBillableGUID As Global.System.Data.DataColumn
        
        Private columnEthnicityGUID As Global.System.Data.DataColumn
        
        Private columnMaritalStatusGUID As Global.System.Data.DataColumn
        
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
        
        Private columnRedFlag As Global.System.Data.DataColumn
        
        Private columnRedFlagNote As Global.System.Data.DataColumn
        
        Public Overloads Function AddClientRow(ByVal friendlyClientID As String, ByVal firstName As String, ByVal lastName As String, ByVal preferredName As String, ByVal dateOfBirth As Date, ByVal notes As String, ByVal occupationGUID As System.Guid, ByVal healthFundGUID As System.Guid, ByVal healthFundMemberID As String, ByVal medicareNo As String, ByVal medicareExpiry As String, ByVal sMS_Reminder As Boolean, ByVal email_Reminder As Boolean, ByVal phone_Reminder As Boolean, ByVal clientTitleGUID As System.Guid, ByVal preferredPaymentTypeGUID As System.Guid, ByVal clientLastUpdated As Date, ByVal clientLastUpdatedBy As Integer, ByVal clientCreated As Date, ByVal clientCreatedBy As Integer, ByVal deceased As Boolean, ByVal privacyFormSigned As Boolean, ByVal benefitTypeGUID As System.Guid, ByVal clientPractitionerID As Integer, ByVal occupationDetails As String, ByVal appointmentQtyOnLoad As Integer, ByVal gender As String, ByVal mailingList As Boolean, ByVal clientEntryTypeID As Integer, ByVal thirdPartyBillableGUID As System.Guid, ByVal ethnicityGUID As System.Guid, ByVal maritalStatusGUID As System.Guid, ByVal clientCustomText1 As String, ByVal clientCustomText2 As String, ByVal clientCustomCheck1 As Boolean, ByVal clientCustomCheck2 As Boolean, ByVal clientCustomCheck3 As Boolean, ByVal clientCustomCheck4 As Boolean, ByVal clientCustomCheck5 As Boolean, ByVal clientCustomDate1 As Date, ByVal clientCustomDate2 As Date, ByVal medicareReferenceNumber As Integer, ByVal medicareDetailsLastVerifiedDate As Date, ByVal redFlag As Boolean, ByVal redFlagNote As String) As ClientRow
            Dim rowClientRow As ClientRow = CType(Me.NewRow, ClientRow)
            rowClientRow("FriendlyClientID") = friendlyClientID
            rowClientRow("FirstName") = firstName
            rowClientRow("LastName") = lastName
            rowClientRow("PreferredName") = preferredName
            rowClientRow("DateOfBirth") = dateOfBirth
            rowClientRow("Notes") = notes
            rowClientRow("OccupationGUID") = occupationGUID
            rowClientRow("HealthFundGUID") = healthFundGUID
            rowClientRow("HealthFundMemberID") = healthFundMemberID
            rowClientRow("MedicareNo") = medicareNo
            rowClientRow("MedicareExpiry") = medicareExpiry
            rowClientRow("SMS_Reminder") = sMS_Reminder
            rowClientRow("Email_Reminder") = email_Reminder
            rowClientRow("Phone_Reminder") = phone_Reminder
            rowClientRow("ClientTitleGUID") = clientTitleGUID
            rowClientRow("PreferredPaymentTypeGUID") = preferredPaymentTypeGUID
            rowClientRow("ClientLastUpdated") = clientLastUpdated
            rowClientRow("ClientLastUpdatedBy") = clientLastUpdatedBy
            rowClientRow("ClientCreated") = clientCreated
            rowClientRow("ClientCreatedBy") = clientCreatedBy
            rowClientRow("Deceased") = deceased
            rowClientRow("PrivacyFormSigned") = privacyFormSigned
            rowClientRow("BenefitTypeGUID") = benefitTypeGUID
            rowClientRow("ClientPractitionerID") = clientPractitionerID
            rowClientRow("OccupationDetails") = occupationDetails
            rowClientRow("AppointmentQtyOnLoad") = appointmentQtyOnLoad
            rowClientRow("Gender") = gender
            rowClientRow("MailingList") = mailingList
            rowClientRow("ClientEntryTypeID") = clientEntryTypeID
            rowClientRow("ThirdPartyBillableGUID") = thirdPartyBillableGUID
            rowClientRow("EthnicityGUID") = ethnicityGUID
            rowClientRow("MaritalStatusGUID") = maritalStatusGUID
            rowClientRow("ClientCustomText1") = clientCustomText1
            rowClientRow("ClientCustomText2") = clientCustomText2
            rowClientRow("ClientCustomCheck1") = clientCustomCheck1
            rowClientRow("ClientCustomCheck2") = clientCustomCheck2
            rowClientRow("ClientCustomCheck3") = clientCustomCheck3
            rowClientRow("ClientCustomCheck4") = clientCustomCheck4
            rowClientRow("ClientCustomCheck5") = clientCustomCheck5
            rowClientRow("ClientCustomDate1") = clientCustomDate1
            rowClientRow("ClientCustomDate2") = clientCustomDate2
            rowClientRow("MedicareReferenceNumber") = medicareReferenceNumber
            rowClientRow("MedicareDetailsLastVerifiedDate") = medicareDetailsLastVerifiedDate
            rowClientRow("RedFlag") = redFlag
            rowClientRow("RedFlagNote") = redFlagNote
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function
        
        Public Function FindByClientGUID(ByVal clientGUID As System.Guid) As ClientRow
            Return CType(Me.Rows.Find(New Object() {clientGUID}), ClientRow)
        End Function
        
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
            Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.columnClientAge = MyBase.Columns("ClientAge")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnOccupationGUID = MyBase.Columns("OccupationGUID")
            Me.columnHealthFundGUID = MyBase.Columns("HealthFundGUID")
            Me.columnHealthFundMemberID = MyBase.Columns("HealthFundMemberID")
            Me.columnMedicareNo = MyBase.Columns("MedicareNo")
            Me.columnMedicareExpiry = MyBase.Columns("MedicareExpiry")
            Me.columnSMS_Reminder = MyBase.Columns("SMS_Reminder")
            Me.columnEmail_Reminder = MyBase.Columns("Email_Reminder")
            Me.columnPhone_Reminder = MyBase.Columns("Phone_Reminder")
            Me.columnClientTitleGUID = MyBase.Columns("ClientTitleGUID")
            Me.columnClientTitle = MyBase.Columns("ClientTitle")
            Me.columnPreferredPaymentTypeGUID = MyBase.Columns("PreferredPaymentTypeGUID")
            Me.columnClientLastUpdated = MyBase.Columns("ClientLastUpdated")
            Me.columnClientLastUpdatedBy = MyBase.Columns("ClientLastUpdatedBy")
            Me.columnClientCreated = MyBase.Columns("ClientCreated")
            Me.columnClientCreatedBy = MyBase.Columns("ClientCreatedBy")
            Me.columnDeceased = MyBase.Columns("Deceased")
            Me.columnPrivacyFormSigned = MyBase.Columns("PrivacyFormSigned")
            Me.columnBenefitTypeGUID = MyBase.Columns("BenefitTypeGUID")
            Me.columnClientPractitionerID = MyBase.Columns("ClientPractitionerID")
            Me.columnOccupationDetails = MyBase.Columns("OccupationDetails")
            Me.columnAppointmentQtyOnLoad = MyBase.Columns("AppointmentQtyOnLoad")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnFirstAppointmentDate = MyBase.Columns("FirstAppointmentDate")
            Me.columnLastAppointmentDate = MyBase.Columns("LastAppointmentDate")
            Me.columnAppointmentQty = MyBase.Columns("AppointmentQty")
            Me.columnAppointmentsAttended = MyBase.Columns("AppointmentsAttended")
            Me.columnMailingList = MyBase.Columns("MailingList")
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnThirdPartyBillableGUID = MyBase.Columns("ThirdPartyBillableGUID")
            Me.columnEthnicityGUID = MyBase.Columns("EthnicityGUID")
            Me.columnMaritalStatusGUID = MyBase.Columns("MaritalStatusGUID")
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
            Me.columnRedFlag = MyBase.Columns("RedFlag")
            Me.columnRedFlagNote = MyBase.Columns("RedFlagNote")
        End Sub
        
    End Class
    
End Class
End Namespace
