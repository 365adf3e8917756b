Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class dpClientLetterDataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ClientRowChangedEvent) Is Nothing) Then
                RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ClientRowChangingEvent) Is Nothing) Then
                RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ClientRowDeletedEvent) Is Nothing) Then
                RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ClientRowDeletingEvent) Is Nothing) Then
                RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class PhoneRow
        Inherits Global.System.Data.DataRow
        
        Private tablePhone As PhoneDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePhone = CType(Me.Table,PhoneDataTable)
            Me.PhoneGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Phone"),ClientRow)
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablePhone.ClientGUIDColumn),System.Guid)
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
            Me(Me.tablePhone.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PhoneGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PhoneGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PhoneGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneGUIDNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneGUIDColumn)
        End Function
        
        Public Sub SetPhoneGUIDNull()
            Me(Me.tablePhone.PhoneGUIDColumn) = Global.System.Convert.DBNull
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
            Me(Me.tablePhone.PhoneNoColumn) = Global.System.Convert.DBNull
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
            Me(Me.tablePhone.PhoneExtensionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PhoneType() As String
            Get
                Try 
                    Return CType(Me(Me.tablePhone.PhoneTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PhoneType because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePhone.PhoneTypeColumn) = value
            End Set
        End Property
        
        Public Function IsPhoneTypeNull() As Boolean
            Return Me.IsNull(Me.tablePhone.PhoneTypeColumn)
        End Function
        
        Public Sub SetPhoneTypeNull()
            Me(Me.tablePhone.PhoneTypeColumn) = Global.System.Convert.DBNull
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
            Me(Me.tablePhone.PrimaryPhoneColumn) = Global.System.Convert.DBNull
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
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class EmailRow
        Inherits Global.System.Data.DataRow
        
        Private tableEmail As EmailDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEmail = CType(Me.Table,EmailDataTable)
            Me.EmailGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Email"),ClientRow)
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableEmail.ClientGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmail.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableEmail.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property EmailGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableEmail.EmailGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value EmailGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmail.EmailGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsEmailGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.EmailGUIDColumn)
        End Function
        
        Public Sub SetEmailGUIDNull()
            Me(Me.tableEmail.EmailGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property EmailAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmail.EmailAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value EmailAddress because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmail.EmailAddressColumn) = value
            End Set
        End Property
        
        Public Function IsEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableEmail.EmailAddressColumn)
        End Function
        
        Public Sub SetEmailAddressNull()
            Me(Me.tableEmail.EmailAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PrimaryEmail() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableEmail.PrimaryEmailColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PrimaryEmail because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmail.PrimaryEmailColumn) = value
            End Set
        End Property
        
        Public Function IsPrimaryEmailNull() As Boolean
            Return Me.IsNull(Me.tableEmail.PrimaryEmailColumn)
        End Function
        
        Public Sub SetPrimaryEmailNull()
            Me(Me.tableEmail.PrimaryEmailColumn) = Global.System.Convert.DBNull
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
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class AddressRow
        Inherits Global.System.Data.DataRow
        
        Private tableAddress As AddressDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAddress = CType(Me.Table,AddressDataTable)
            Me.AddressGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Address"),ClientRow)
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAddress.ClientGUIDColumn),System.Guid)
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
            Me(Me.tableAddress.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AddressGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAddress.AddressGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AddressGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.AddressGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsAddressGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressGUIDColumn)
        End Function
        
        Public Sub SetAddressGUIDNull()
            Me(Me.tableAddress.AddressGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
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
            Me(Me.tableAddress.AddressLine1Column) = Global.System.Convert.DBNull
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
            Me(Me.tableAddress.AddressLine2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Postcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableAddress.PostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.PostcodeColumn) = value
            End Set
        End Property
        
        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeColumn)
        End Function
        
        Public Sub SetPostcodeNull()
            Me(Me.tableAddress.PostcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Suburb() As String
            Get
                Try 
                    Return CType(Me(Me.tableAddress.SuburbColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.SuburbColumn) = value
            End Set
        End Property
        
        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.tableAddress.SuburbColumn)
        End Function
        
        Public Sub SetSuburbNull()
            Me(Me.tableAddress.SuburbColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property StateRegion() As String
            Get
                Try 
                    Return CType(Me(Me.tableAddress.StateRegionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAddress.StateRegionColumn) = value
            End Set
        End Property
        
        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateRegionColumn)
        End Function
        
        Public Sub SetStateRegionNull()
            Me(Me.tableAddress.StateRegionColumn) = Global.System.Convert.DBNull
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
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
        
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClient = CType(Me.Table,ClientDataTable)
            Me.ClientGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetAddressRows() As AddressRow()
            Return CType(Me.GetChildRows("Client_Address"),AddressRow())
        End Function
        
        Public Function GetEmailRows() As EmailRow()
            Return CType(Me.GetChildRows("Client_Email"),EmailRow())
        End Function
        
        Public Function GetPhoneRows() As PhoneRow()
            Return CType(Me.GetChildRows("Client_Phone"),PhoneRow())
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableClient.ClientGUIDColumn) = Global.System.Convert.DBNull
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
        
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function
        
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
        
        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastNameColumn)
        End Function
        
        Public Sub SetLastNameNull()
            Me(Me.tableClient.LastNameColumn) = Global.System.Convert.DBNull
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
        
        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableClient.GenderColumn)
        End Function
        
        Public Sub SetGenderNull()
            Me(Me.tableClient.GenderColumn) = Global.System.Convert.DBNull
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
        
        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientFirstLastNameColumn)
        End Function
        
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
        
        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastFirstNameColumn)
        End Function
        
        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableClient.ClientLastFirstNameColumn) = Global.System.Convert.DBNull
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
        
        Public Function IsDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.tableClient.DateOfBirthColumn)
        End Function
        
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
        
        Public Function IsClientAgeNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientAgeColumn)
        End Function
        
        Public Sub SetClientAgeNull()
            Me(Me.tableClient.ClientAgeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
