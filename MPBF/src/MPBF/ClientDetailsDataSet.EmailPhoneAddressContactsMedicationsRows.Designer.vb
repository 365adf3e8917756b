Namespace MPBF
Partial Public Class ClientDetailsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class EmailRow
        Inherits Global.System.Data.DataRow
        
        Public Function IsPrimaryEmailNull() As Boolean
            Return Me.IsNull(Me.tableEmail.PrimaryEmailColumn)
        End Function
        
        Public Sub SetPrimaryEmailNull()
            Me(Me.tableEmail.PrimaryEmailColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class EmailRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As EmailRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As EmailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As EmailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Class PhoneRow
        Inherits Global.System.Data.DataRow
        
        Private tablePhone As PhoneDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePhone = CType(Me.Table, PhoneDataTable)
            Me.PhoneGUID = Global.System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Phone"),ClientRow)
        End Function
        
        Public Property ClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablePhone.ClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tablePhone.ClientGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property PhoneGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tablePhone.PhoneGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tablePhone.PhoneGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneGUIDColumn)
        End Function
        
        Public Property PhoneTypeGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PhoneTypeGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PhoneTypeGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneTypeGUIDColumn)
        End Function
        
        Public Sub SetPhoneTypeGUIDNull()
            Me(Me.tablePhone.PhoneTypeGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property PhoneNo() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PhoneNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PhoneNoColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneNoNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneNoColumn)
        End Function
        
        Public Sub SetPhoneNoNull()
            Me(Me.tablePhone.PhoneNoColumn) = System.Convert.DBNull
        End Sub
        
        Public Property PhoneExtension() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PhoneExtensionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneExtension because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PhoneExtensionColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneExtensionNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneExtensionColumn)
        End Function
        
        Public Sub SetPhoneExtensionNull()
            Me(Me.tablePhone.PhoneExtensionColumn) = System.Convert.DBNull
        End Sub
        
        Public Property PrimaryPhone() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PrimaryPhoneColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PrimaryPhone because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PrimaryPhoneColumn) = value
            End Set
        End Property
        
        Public Function IsPrimaryPhoneNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PrimaryPhoneColumn)
        End Function
        
        Public Sub SetPrimaryPhoneNull()
            Me(Me.tablePhone.PrimaryPhoneColumn) = System.Convert.DBNull
        End Sub
        
        Public Property PhoneNotes() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PhoneNotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneNotes because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PhoneNotesColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneNotesNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneNotesColumn)
        End Function
        
        Public Sub SetPhoneNotesNull()
            Me(Me.tablePhone.PhoneNotesColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class PhoneRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PhoneRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As PhoneRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As PhoneRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Class AddressRow
        Inherits Global.System.Data.DataRow
        
        Private tableAddress As AddressDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAddress = CType(Me.Table, AddressDataTable)
            Me.AddressGUID = Global.System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Address"),ClientRow)
        End Function
        
        Public Property ClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAddress.ClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableAddress.ClientGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AddressGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableAddress.AddressGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAddress.AddressGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsAddressGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressGUIDColumn)
        End Function
        
        Public Property AddressLine1() As String
            Get
                Try 
                    Return CType(Me(Me.tableAddress.AddressLine1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.AddressLine1Column) = value
            End Set
        End Property
        
        Public Function IsAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine1Column)
        End Function
        
        Public Sub SetAddressLine1Null()
            Me(Me.tableAddress.AddressLine1Column) = System.Convert.DBNull
        End Sub
        
        Public Property AddressLine2() As String
            Get
                Try 
                    Return CType(Me(Me.tableAddress.AddressLine2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.AddressLine2Column) = value
            End Set
        End Property
        
        Public Function IsAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine2Column)
        End Function
        
        Public Sub SetAddressLine2Null()
            Me(Me.tableAddress.AddressLine2Column) = System.Convert.DBNull
        End Sub
        
        Public Property PostcodeGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAddress.PostcodeGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.PostcodeGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsPostcodeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeGUIDColumn)
        End Function
        
        Public Sub SetPostcodeGUIDNull()
            Me(Me.tableAddress.PostcodeGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property StateID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAddress.StateIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value StateID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.StateIDColumn) = value
            End Set
        End Property
        
        Public Function IsStateIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateIDColumn)
        End Function
        
        Public Sub SetStateIDNull()
            Me(Me.tableAddress.StateIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AddressTypeGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAddress.AddressTypeGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AddressTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.AddressTypeGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsAddressTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressTypeGUIDColumn)
        End Function
        
        Public Sub SetAddressTypeGUIDNull()
            Me(Me.tableAddress.AddressTypeGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class AddressRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AddressRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As AddressRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As AddressRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Class ContactsRow
        Inherits Global.System.Data.DataRow
        
        Private tableContacts As ContactsDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableContacts = CType(Me.Table, ContactsDataTable)
            Me.ContactGUID = Global.System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Contacts"),ClientRow)
        End Function
        
        Public Property ClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableContacts.ClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableContacts.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableContacts.ClientGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property ContactGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableContacts.ContactGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableContacts.ContactGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsContactGUIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactGUIDColumn)
        End Function
        
        Public Property ContactTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableContacts.ContactTypeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ContactTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableContacts.ContactTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsContactTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactTypeIDColumn)
        End Function
        
        Public Sub SetContactTypeIDNull()
            Me(Me.tableContacts.ContactTypeIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property ContactDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableContacts.ContactDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ContactDate because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableContacts.ContactDateColumn) = value
            End Set
        End Property
        
        Public Function IsContactDateNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactDateColumn)
        End Function
        
        Public Sub SetContactDateNull()
            Me(Me.tableContacts.ContactDateColumn) = System.Convert.DBNull
        End Sub
        
        Public Property ContactTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableContacts.ContactTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ContactTime because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableContacts.ContactTimeColumn) = value
            End Set
        End Property
        
        Public Function IsContactTimeNull() As Boolean
            Return Me.IsNull(Me.tableContacts.ContactTimeColumn)
        End Function
        
        Public Sub SetContactTimeNull()
            Me(Me.tableContacts.ContactTimeColumn) = System.Convert.DBNull
        End Sub
        
        Public Property MessageDetail() As String
            Get
                Try 
                    Return CType(Me(Me.tableContacts.MessageDetailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MessageDetail because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableContacts.MessageDetailColumn) = value
            End Set
        End Property
        
        Public Function IsMessageDetailNull() As Boolean
            Return Me.IsNull(Me.tableContacts.MessageDetailColumn)
        End Function
        
        Public Sub SetMessageDetailNull()
            Me(Me.tableContacts.MessageDetailColumn) = System.Convert.DBNull
        End Sub
        
        Public Property LetterID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableContacts.LetterIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value LetterID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableContacts.LetterIDColumn) = value
            End Set
        End Property
        
        Public Function IsLetterIDNull() As Boolean
            Return Me.IsNull(Me.tableContacts.LetterIDColumn)
        End Function
        
        Public Sub SetLetterIDNull()
            Me(Me.tableContacts.LetterIDColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ContactsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ContactsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ContactsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ContactsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Class ClientMedicationsRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientMedications As ClientMedicationsDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientMedications = CType(Me.Table, ClientMedicationsDataTable)
            Me.ClientMedicationGUID = Global.System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_ClientMedications"),ClientRow)
        End Function
        
        Public Property ClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientMedications.ClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientMedications.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableClientMedications.ClientGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property ClientMedicationGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableClientMedications.ClientMedicationGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableClientMedications.ClientMedicationGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientMedicationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.ClientMedicationGUIDColumn)
        End Function
        
        Public Property MedicationGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientMedications.MedicationGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicationGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientMedications.MedicationGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsMedicationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.MedicationGUIDColumn)
        End Function
        
        Public Sub SetMedicationGUIDNull()
            Me(Me.tableClientMedications.MedicationGUIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property MedicationNotes() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientMedications.MedicationNotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicationNotes because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientMedications.MedicationNotesColumn) = value
            End Set
        End Property
        
        Public Function IsMedicationNotesNull() As Boolean
            Return Me.IsNull(Me.tableClientMedications.MedicationNotesColumn)
        End Function
        
        Public Sub SetMedicationNotesNull()
            Me(Me.tableClientMedications.MedicationNotesColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ClientMedicationsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ClientMedicationsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ClientMedicationsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ClientMedicationsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
        
        Private tableClient As ClientDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClient = CType(Me.Table, ClientDataTable)
            Me.ClientGUID = Global.System.Guid.NewGuid
        End Sub
        
        Public Function GetClientMedicationsRows() As ClientMedicationsRow()
            Return CType(Me.GetChildRows("Client_ClientMedications"),ClientMedicationsRow())
        End Function
        
        Public Function GetContactsRows() As ContactsRow()
            Return CType(Me.GetChildRows("Client_Contacts"),ContactsRow())
        End Function
        
        Public Function GetAddressRows() As AddressRow()
            Return CType(Me.GetChildRows("Client_Address"),AddressRow())
        End Function
        
        Public Function GetPhoneRows() As PhoneRow()
            Return CType(Me.GetChildRows("Client_Phone"),PhoneRow())
        End Function
        
        Public Function GetEmailRows() As EmailRow()
            Return CType(Me.GetChildRows("Client_Email"),EmailRow())
        End Function
        
        Public Function GetReferralRows() As ReferralRow()
            Return CType(Me.GetChildRows("Client_Referral"),ReferralRow())
        End Function
        
        Public Function GetClientSupplementsRows() As ClientSupplementsRow()
            Return CType(Me.GetChildRows("Client_ClientSupplements"),ClientSupplementsRow())
        End Function
        
        Public Function GetClientMedicalConditionsRows() As ClientMedicalConditionsRow()
            Return CType(Me.GetChildRows("Client_ClientMedicalConditions"),ClientMedicalConditionsRow())
        End Function
    End Class
    
End Class
End Namespace
