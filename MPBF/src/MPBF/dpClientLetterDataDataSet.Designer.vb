Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class dpClientLetterDataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnClientGUID As Global.System.Data.DataColumn
        
        Private columnFirstName As Global.System.Data.DataColumn
        
        Private columnLastName As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        Private columnClientFirstLastName As Global.System.Data.DataColumn
        
        Private columnClientLastFirstName As Global.System.Data.DataColumn
        
        Private columnDateOfBirth As Global.System.Data.DataColumn
        
        Private columnClientAge As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnOccupationGUID As Global.System.Data.DataColumn
        
        Private columnOccupation As Global.System.Data.DataColumn
        
        Private columnHealthFundGUID As Global.System.Data.DataColumn
        
        Private columnHealthFund As Global.System.Data.DataColumn
        
        Private columnHealthFundMemberID As Global.System.Data.DataColumn
        
        Private columnMedicareNo As Global.System.Data.DataColumn
        
        Private columnMedicareExpiry As Global.System.Data.DataColumn
        
        Private columnSMS_Reminder As Global.System.Data.DataColumn
        
        Private columnEmail_Reminder As Global.System.Data.DataColumn
        
        Private columnPhone_Reminder As Global.System.Data.DataColumn
        
        Private columnClientTitleGUID As Global.System.Data.DataColumn
        
        Private columnClientTitle As Global.System.Data.DataColumn
        
        Private columnPreferredPaymentTypeGUID As Global.System.Data.DataColumn
        
        Private columnPaymentType As Global.System.Data.DataColumn
        
        Private columnDeceased As Global.System.Data.DataColumn
        
        Private columnPrivacyFormSigned As Global.System.Data.DataColumn
        
        Private columnOccupationDetails As Global.System.Data.DataColumn
        
        Private columnFriendlyClientID As Global.System.Data.DataColumn
        
        Private columnPreferredName As Global.System.Data.DataColumn
        
        Public ReadOnly Property FriendlyClientIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property
        
        Public ReadOnly Property PreferredNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property
        
        Public ReadOnly Property OccupationDetailsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupationDetails
            End Get
        End Property
        
        Public ReadOnly Property PrivacyFormSignedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrivacyFormSigned
            End Get
        End Property
        
        Public ReadOnly Property DeceasedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeceased
            End Get
        End Property
        
        Public ReadOnly Property PaymentTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentType
            End Get
        End Property
        
        Public ReadOnly Property PreferredPaymentTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreferredPaymentTypeGUID
            End Get
        End Property
        
        Public ReadOnly Property ClientTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientTitle
            End Get
        End Property
        
        Public ReadOnly Property ClientTitleGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientTitleGUID
            End Get
        End Property
        
        Public ReadOnly Property Phone_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhone_Reminder
            End Get
        End Property
        
        Public ReadOnly Property Email_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmail_Reminder
            End Get
        End Property
        
        Public ReadOnly Property SMS_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMS_Reminder
            End Get
        End Property
        
        Public ReadOnly Property MedicareExpiryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareExpiry
            End Get
        End Property
        
        Public Event ClientRowChanged As ClientRowChangeEventHandler
        
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        
        Public Event ClientRowDeleting As ClientRowChangeEventHandler
        
        Public Overloads Function AddClientRow(ByVal clientGUID As System.Guid, ByVal firstName As String, ByVal lastName As String, ByVal gender As String, ByVal clientFirstLastName As String, ByVal clientLastFirstName As String, ByVal dateOfBirth As Date, ByVal clientAge As Integer, ByVal notes As String, ByVal occupationGUID As System.Guid, ByVal occupation As String, ByVal healthFundGUID As System.Guid, ByVal healthFund As String, ByVal healthFundMemberID As String, ByVal medicareNo As String, ByVal medicareExpiry As String, ByVal sMS_Reminder As Boolean, ByVal email_Reminder As Boolean, ByVal phone_Reminder As Boolean, ByVal clientTitleGUID As System.Guid, ByVal clientTitle As String, ByVal preferredPaymentTypeGUID As System.Guid, ByVal paymentType As String, ByVal deceased As Boolean, ByVal privacyFormSigned As Boolean, ByVal occupationDetails As String, ByVal friendlyClientID As String, ByVal preferredName As String) As ClientRow
            Dim rowClientRow As ClientRow = CType(Me.NewRow,ClientRow)
            Dim columnValuesArray() As Object = New Object() {clientGUID, firstName, lastName, gender, clientFirstLastName, clientLastFirstName, dateOfBirth, clientAge, notes, occupationGUID, occupation, healthFundGUID, healthFund, healthFundMemberID, medicareNo, medicareExpiry, sMS_Reminder, email_Reminder, phone_Reminder, clientTitleGUID, clientTitle, preferredPaymentTypeGUID, paymentType, deceased, privacyFormSigned, occupationDetails, friendlyClientID, preferredName}
            rowClientRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function
        
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.columnClientAge = MyBase.Columns("ClientAge")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnOccupationGUID = MyBase.Columns("OccupationGUID")
            Me.columnOccupation = MyBase.Columns("Occupation")
            Me.columnHealthFundGUID = MyBase.Columns("HealthFundGUID")
            Me.columnHealthFund = MyBase.Columns("HealthFund")
            Me.columnHealthFundMemberID = MyBase.Columns("HealthFundMemberID")
            Me.columnMedicareNo = MyBase.Columns("MedicareNo")
            Me.columnMedicareExpiry = MyBase.Columns("MedicareExpiry")
            Me.columnSMS_Reminder = MyBase.Columns("SMS_Reminder")
            Me.columnEmail_Reminder = MyBase.Columns("Email_Reminder")
            Me.columnPhone_Reminder = MyBase.Columns("Phone_Reminder")
            Me.columnClientTitleGUID = MyBase.Columns("ClientTitleGUID")
            Me.columnClientTitle = MyBase.Columns("ClientTitle")
            Me.columnPreferredPaymentTypeGUID = MyBase.Columns("PreferredPaymentTypeGUID")
            Me.columnPaymentType = MyBase.Columns("PaymentType")
            Me.columnDeceased = MyBase.Columns("Deceased")
            Me.columnPrivacyFormSigned = MyBase.Columns("PrivacyFormSigned")
            Me.columnOccupationDetails = MyBase.Columns("OccupationDetails")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub
        
    End Class
    
End Class
End Namespace
