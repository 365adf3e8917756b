Namespace MPBF
Partial Public Class ClientDetailsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
        
        Public Property ClientGUID() As System.Guid
            Get
                Return CType(Me(Me.tableClient.ClientGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientGUID is null.
        '''</summary>
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function
        
        Public Property FriendlyClientID() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.FriendlyClientIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.FriendlyClientIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if FriendlyClientID is null.
        '''</summary>
        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.FriendlyClientIDColumn)
        End Function
        
        '''<summary>
        '''Sets FriendlyClientID to DBNull.
        '''</summary>
        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableClient.FriendlyClientIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FirstName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.FirstNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.FirstNameColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if FirstName is null.
        '''</summary>
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function
        
        '''<summary>
        '''Sets FirstName to DBNull.
        '''</summary>
        Public Sub SetFirstNameNull()
            Me(Me.tableClient.FirstNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property LastName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.LastNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.LastNameColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if LastName is null.
        '''</summary>
        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastNameColumn)
        End Function
        
        '''<summary>
        '''Sets LastName to DBNull.
        '''</summary>
        Public Sub SetLastNameNull()
            Me(Me.tableClient.LastNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientFirstLastName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientFirstLastNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientFirstLastNameColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientFirstLastName is null.
        '''</summary>
        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientFirstLastNameColumn)
        End Function
        
        '''<summary>
        '''Sets ClientFirstLastName to DBNull.
        '''</summary>
        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableClient.ClientFirstLastNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientLastFirstName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientLastFirstNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientLastFirstNameColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientLastFirstName is null.
        '''</summary>
        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastFirstNameColumn)
        End Function
        
        '''<summary>
        '''Sets ClientLastFirstName to DBNull.
        '''</summary>
        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableClient.ClientLastFirstNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PreferredName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.PreferredNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set
                Me(Me.tableClient.PreferredNameColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if PreferredName is null.
        '''</summary>
        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredNameColumn)
        End Function
        
        '''<summary>
        '''Sets PreferredName to DBNull.
        '''</summary>
        Public Sub SetPreferredNameNull()
            Me(Me.tableClient.PreferredNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property DateOfBirth() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.DateOfBirthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value DateOfBirth because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.DateOfBirthColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if DateOfBirth is null.
        '''</summary>
        Public Function IsDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.tableClient.DateOfBirthColumn)
        End Function
        
        '''<summary>
        '''Sets DateOfBirth to DBNull.
        '''</summary>
        Public Sub SetDateOfBirthNull()
            Me(Me.tableClient.DateOfBirthColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientAge() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientAgeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientAge because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientAgeColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientAge is null.
        '''</summary>
        Public Function IsClientAgeNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientAgeColumn)
        End Function
        
        '''<summary>
        '''Sets ClientAge to DBNull.
        '''</summary>
        Public Sub SetClientAgeNull()
            Me(Me.tableClient.ClientAgeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Notes because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.NotesColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if Notes is null.
        '''</summary>
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableClient.NotesColumn)
        End Function
        
        '''<summary>
        '''Sets Notes to DBNull.
        '''</summary>
        Public Sub SetNotesNull()
            Me(Me.tableClient.NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property OccupationGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.OccupationGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value OccupationGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.OccupationGUIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if OccupationGUID is null.
        '''</summary>
        Public Function IsOccupationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.OccupationGUIDColumn)
        End Function
        
        '''<summary>
        '''Sets OccupationGUID to DBNull.
        '''</summary>
        Public Sub SetOccupationGUIDNull()
            Me(Me.tableClient.OccupationGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HealthFundGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.HealthFundGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HealthFundGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.HealthFundGUIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if HealthFundGUID is null.
        '''</summary>
        Public Function IsHealthFundGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.HealthFundGUIDColumn)
        End Function
        
        '''<summary>
        '''Sets HealthFundGUID to DBNull.
        '''</summary>
        Public Sub SetHealthFundGUIDNull()
            Me(Me.tableClient.HealthFundGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HealthFundMemberID() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.HealthFundMemberIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HealthFundMemberID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.HealthFundMemberIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if HealthFundMemberID is null.
        '''</summary>
        Public Function IsHealthFundMemberIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.HealthFundMemberIDColumn)
        End Function
        
        '''<summary>
        '''Sets HealthFundMemberID to DBNull.
        '''</summary>
        Public Sub SetHealthFundMemberIDNull()
            Me(Me.tableClient.HealthFundMemberIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MedicareNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.MedicareNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicareNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.MedicareNoColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if MedicareNo is null.
        '''</summary>
        Public Function IsMedicareNoNull() As Boolean
            Return Me.IsNull(Me.tableClient.MedicareNoColumn)
        End Function
        
        '''<summary>
        '''Sets MedicareNo to DBNull.
        '''</summary>
        Public Sub SetMedicareNoNull()
            Me(Me.tableClient.MedicareNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MedicareExpiry() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.MedicareExpiryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicareExpiry because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.MedicareExpiryColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if MedicareExpiry is null.
        '''</summary>
        Public Function IsMedicareExpiryNull() As Boolean
            Return Me.IsNull(Me.tableClient.MedicareExpiryColumn)
        End Function
        
        '''<summary>
        '''Sets MedicareExpiry to DBNull.
        '''</summary>
        Public Sub SetMedicareExpiryNull()
            Me(Me.tableClient.MedicareExpiryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property SMS_Reminder() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.SMS_ReminderColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value SMS_Reminder because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.SMS_ReminderColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if SMS_Reminder is null.
        '''</summary>
        Public Function IsSMS_ReminderNull() As Boolean
            Return Me.IsNull(Me.tableClient.SMS_ReminderColumn)
        End Function
        
        '''<summary>
        '''Sets SMS_Reminder to DBNull.
        '''</summary>
        Public Sub SetSMS_ReminderNull()
            Me(Me.tableClient.SMS_ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Email_Reminder() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.Email_ReminderColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Email_Reminder because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.Email_ReminderColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if Email_Reminder is null.
        '''</summary>
        Public Function IsEmail_ReminderNull() As Boolean
            Return Me.IsNull(Me.tableClient.Email_ReminderColumn)
        End Function
        
        '''<summary>
        '''Sets Email_Reminder to DBNull.
        '''</summary>
        Public Sub SetEmail_ReminderNull()
            Me(Me.tableClient.Email_ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Phone_Reminder() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.Phone_ReminderColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Phone_Reminder because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.Phone_ReminderColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if Phone_Reminder is null.
        '''</summary>
        Public Function IsPhone_ReminderNull() As Boolean
            Return Me.IsNull(Me.tableClient.Phone_ReminderColumn)
        End Function
        
        '''<summary>
        '''Sets Phone_Reminder to DBNull.
        '''</summary>
        Public Sub SetPhone_ReminderNull()
            Me(Me.tableClient.Phone_ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientTitleGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientTitleGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientTitleGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientTitleGUIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientTitleGUID is null.
        '''</summary>
        Public Function IsClientTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientTitleGUIDColumn)
        End Function
        
        '''<summary>
        '''Sets ClientTitleGUID to DBNull.
        '''</summary>
        Public Sub SetClientTitleGUIDNull()
            Me(Me.tableClient.ClientTitleGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientTitle because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientTitleColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientTitle is null.
        '''</summary>
        Public Function IsClientTitleNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientTitleColumn)
        End Function
        
        '''<summary>
        '''Sets ClientTitle to DBNull.
        '''</summary>
        Public Sub SetClientTitleNull()
            Me(Me.tableClient.ClientTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PreferredPaymentTypeGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.PreferredPaymentTypeGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PreferredPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if PreferredPaymentTypeGUID is null.
        '''</summary>
        Public Function IsPreferredPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredPaymentTypeGUIDColumn)
        End Function
        
        '''<summary>
        '''Sets PreferredPaymentTypeGUID to DBNull.
        '''</summary>
        Public Sub SetPreferredPaymentTypeGUIDNull()
            Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientLastUpdated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientLastUpdatedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientLastUpdated because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientLastUpdatedColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientLastUpdated is null.
        '''</summary>
        Public Function IsClientLastUpdatedNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastUpdatedColumn)
        End Function
        
        '''<summary>
        '''Sets ClientLastUpdated to DBNull.
        '''</summary>
        Public Sub SetClientLastUpdatedNull()
            Me(Me.tableClient.ClientLastUpdatedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientLastUpdatedBy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientLastUpdatedByColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientLastUpdatedBy because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientLastUpdatedByColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientLastUpdatedBy is null.
        '''</summary>
        Public Function IsClientLastUpdatedByNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastUpdatedByColumn)
        End Function
        
        '''<summary>
        '''Sets ClientLastUpdatedBy to DBNull.
        '''</summary>
        Public Sub SetClientLastUpdatedByNull()
            Me(Me.tableClient.ClientLastUpdatedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCreated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCreatedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCreated because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCreatedColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientCreated is null.
        '''</summary>
        Public Function IsClientCreatedNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCreatedColumn)
        End Function
        
        '''<summary>
        '''Sets ClientCreated to DBNull.
        '''</summary>
        Public Sub SetClientCreatedNull()
            Me(Me.tableClient.ClientCreatedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCreatedBy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCreatedByColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCreatedByColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientCreatedBy is null.
        '''</summary>
        Public Function IsClientCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCreatedByColumn)
        End Function
        
        '''<summary>
        '''Sets ClientCreatedBy to DBNull.
        '''</summary>
        Public Sub SetClientCreatedByNull()
            Me(Me.tableClient.ClientCreatedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Deceased() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.DeceasedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Deceased because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.DeceasedColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if Deceased is null.
        '''</summary>
        Public Function IsDeceasedNull() As Boolean
            Return Me.IsNull(Me.tableClient.DeceasedColumn)
        End Function
        
        '''<summary>
        '''Sets Deceased to DBNull.
        '''</summary>
        Public Sub SetDeceasedNull()
            Me(Me.tableClient.DeceasedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PrivacyFormSigned() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.PrivacyFormSignedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PrivacyFormSigned because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.PrivacyFormSignedColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if PrivacyFormSigned is null.
        '''</summary>
        Public Function IsPrivacyFormSignedNull() As Boolean
            Return Me.IsNull(Me.tableClient.PrivacyFormSignedColumn)
        End Function
        
        '''<summary>
        '''Sets PrivacyFormSigned to DBNull.
        '''</summary>
        Public Sub SetPrivacyFormSignedNull()
            Me(Me.tableClient.PrivacyFormSignedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property BenefitTypeGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.BenefitTypeGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value BenefitTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.BenefitTypeGUIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if BenefitTypeGUID is null.
        '''</summary>
        Public Function IsBenefitTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.BenefitTypeGUIDColumn)
        End Function
        
        '''<summary>
        '''Sets BenefitTypeGUID to DBNull.
        '''</summary>
        Public Sub SetBenefitTypeGUIDNull()
            Me(Me.tableClient.BenefitTypeGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientPractitionerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientPractitionerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientPractitionerIDColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if ClientPractitionerID is null.
        '''</summary>
        Public Function IsClientPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientPractitionerIDColumn)
        End Function
        
        '''<summary>
        '''Sets ClientPractitionerID to DBNull.
        '''</summary>
        Public Sub SetClientPractitionerIDNull()
            Me(Me.tableClient.ClientPractitionerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property OccupationDetails() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.OccupationDetailsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value OccupationDetails because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.OccupationDetailsColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if OccupationDetails is null.
        '''</summary>
        Public Function IsOccupationDetailsNull() As Boolean
            Return Me.IsNull(Me.tableClient.OccupationDetailsColumn)
        End Function
        
        '''<summary>
        '''Sets OccupationDetails to DBNull.
        '''</summary>
        Public Sub SetOccupationDetailsNull()
            Me(Me.tableClient.OccupationDetailsColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AppointmentQtyOnLoad() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.AppointmentQtyOnLoadColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AppointmentQtyOnLoad because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.AppointmentQtyOnLoadColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if AppointmentQtyOnLoad is null.
        '''</summary>
        Public Function IsAppointmentQtyOnLoadNull() As Boolean
            Return Me.IsNull(Me.tableClient.AppointmentQtyOnLoadColumn)
        End Function
        
        '''<summary>
        '''Sets AppointmentQtyOnLoad to DBNull.
        '''</summary>
        Public Sub SetAppointmentQtyOnLoadNull()
            Me(Me.tableClient.AppointmentQtyOnLoadColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Gender() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.GenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Gender because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.GenderColumn) = value
            End Set
        End Property
        
        '''<summary>
        '''Returns true if Gender is null.
        '''</summary>
        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableClient.GenderColumn)
        End Function
        
        '''<summary>
        '''Sets Gender to DBNull.
        '''</summary>
        Public Sub SetGenderNull()
            Me(Me.tableClient.GenderColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
