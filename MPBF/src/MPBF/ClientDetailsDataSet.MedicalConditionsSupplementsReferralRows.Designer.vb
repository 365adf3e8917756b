Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientDetailsDataSet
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
    Public Class ClientMedicalConditionsRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientMedicalConditions As ClientMedicalConditionsDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientMedicalConditions = CType(Me.Table,ClientMedicalConditionsDataTable)
            Me.ClientMedicalConditionGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_ClientMedicalConditions"),ClientRow)
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientMedicalConditions.ClientGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientMedicalConditions.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedicalConditions.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableClientMedicalConditions.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientMedicalConditionGUID() As System.Guid
            Get
                Return CType(Me(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientMedicalConditionGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedicalConditions.ClientMedicalConditionGUIDColumn)
        End Function
        
        Public Property MedicalConditionGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicalConditionGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsMedicalConditionGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn)
        End Function
        
        Public Sub SetMedicalConditionGUIDNull()
            Me(Me.tableClientMedicalConditions.MedicalConditionGUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ClientMedicalConditionsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ClientMedicalConditionsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ClientMedicalConditionsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ClientMedicalConditionsRow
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
    Public Class ClientSupplementsRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientSupplements As ClientSupplementsDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientSupplements = CType(Me.Table,ClientSupplementsDataTable)
            Me.ClientSupplementGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_ClientSupplements"),ClientRow)
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientSupplements.ClientGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientSupplements.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableClientSupplements.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientSupplementGUID() As System.Guid
            Get
                Return CType(Me(Me.tableClientSupplements.ClientSupplementGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableClientSupplements.ClientSupplementGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientSupplementGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.ClientSupplementGUIDColumn)
        End Function
        
        Public Property SupplementGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientSupplements.SupplementGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value SupplementGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientSupplements.SupplementGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsSupplementGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.SupplementGUIDColumn)
        End Function
        
        Public Sub SetSupplementGUIDNull()
            Me(Me.tableClientSupplements.SupplementGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property SupplementQty() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientSupplements.SupplementQtyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value SupplementQty because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientSupplements.SupplementQtyColumn) = value
            End Set
        End Property
        
        Public Function IsSupplementQtyNull() As Boolean
            Return Me.IsNull(Me.tableClientSupplements.SupplementQtyColumn)
        End Function
        
        Public Sub SetSupplementQtyNull()
            Me(Me.tableClientSupplements.SupplementQtyColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ClientSupplementsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ClientSupplementsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ClientSupplementsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ClientSupplementsRow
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
    Public Class ReferralRow
        Inherits Global.System.Data.DataRow
        
        Private tableReferral As ReferralDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReferral = CType(Me.Table,ReferralDataTable)
            Me.ReferralGUID = System.Guid.NewGuid
        End Sub
        
        Public Function GetClientRow() As ClientRow
            Return CType(Me.GetParentRow("Client_Referral"),ClientRow)
        End Function
        
        Public Property ClientGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ClientGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableReferral.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralGUID() As System.Guid
            Get
                Return CType(Me(Me.tableReferral.ReferralGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableReferral.ReferralGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsReferralGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralGUIDColumn)
        End Function
        
        Public Property ReferralReasonGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralReasonGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralReasonGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralReasonGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsReferralReasonGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralReasonGUIDColumn)
        End Function
        
        Public Sub SetReferralReasonGUIDNull()
            Me(Me.tableReferral.ReferralReasonGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferrerGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferrerGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferrerGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferrerGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsReferrerGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerGUIDColumn)
        End Function
        
        Public Sub SetReferrerGUIDNull()
            Me(Me.tableReferral.ReferrerGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralDetails() As String
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralDetailsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralDetails because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralDetailsColumn) = value
            End Set
        End Property
        
        Public Function IsReferralDetailsNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDetailsColumn)
        End Function
        
        Public Sub SetReferralDetailsNull()
            Me(Me.tableReferral.ReferralDetailsColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralDate because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralDateColumn) = value
            End Set
        End Property
        
        Public Function IsReferralDateNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDateColumn)
        End Function
        
        Public Sub SetReferralDateNull()
            Me(Me.tableReferral.ReferralDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralDurationMonths() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralDurationMonthsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralDurationMonths because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralDurationMonthsColumn) = value
            End Set
        End Property
        
        Public Function IsReferralDurationMonthsNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDurationMonthsColumn)
        End Function
        
        Public Sub SetReferralDurationMonthsNull()
            Me(Me.tableReferral.ReferralDurationMonthsColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralDurationNoOfVisits() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralDurationNoOfVisitsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralDurationNoOfVisits because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralDurationNoOfVisitsColumn) = value
            End Set
        End Property
        
        Public Function IsReferralDurationNoOfVisitsNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDurationNoOfVisitsColumn)
        End Function
        
        Public Sub SetReferralDurationNoOfVisitsNull()
            Me(Me.tableReferral.ReferralDurationNoOfVisitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property InsuranceTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReferral.InsuranceTypeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value InsuranceTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.InsuranceTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsInsuranceTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.InsuranceTypeIDColumn)
        End Function
        
        Public Sub SetInsuranceTypeIDNull()
            Me(Me.tableReferral.InsuranceTypeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property IsCurrentReferral() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableReferral.IsCurrentReferralColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value IsCurrentReferral because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.IsCurrentReferralColumn) = value
            End Set
        End Property
        
        Public Function IsIsCurrentReferralNull() As Boolean
            Return Me.IsNull(Me.tableReferral.IsCurrentReferralColumn)
        End Function
        
        Public Sub SetIsCurrentReferralNull()
            Me(Me.tableReferral.IsCurrentReferralColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property EAPReferralNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableReferral.EAPReferralNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value EAPReferralNumber because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.EAPReferralNumberColumn) = value
            End Set
        End Property
        
        Public Function IsEAPReferralNumberNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralNumberColumn)
        End Function
        
        Public Sub SetEAPReferralNumberNull()
            Me(Me.tableReferral.EAPReferralNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property EAPReferralQtyRemaining() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReferral.EAPReferralQtyRemainingColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value EAPReferralQtyRemaining because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.EAPReferralQtyRemainingColumn) = value
            End Set
        End Property
        
        Public Function IsEAPReferralQtyRemainingNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralQtyRemainingColumn)
        End Function
        
        Public Sub SetEAPReferralQtyRemainingNull()
            Me(Me.tableReferral.EAPReferralQtyRemainingColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property EAPReferralQtyUsed() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReferral.EAPReferralQtyUsedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value EAPReferralQtyUsed because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.EAPReferralQtyUsedColumn) = value
            End Set
        End Property
        
        Public Function IsEAPReferralQtyUsedNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralQtyUsedColumn)
        End Function
        
        Public Sub SetEAPReferralQtyUsedNull()
            Me(Me.tableReferral.EAPReferralQtyUsedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralATAPSNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralATAPSNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralATAPSNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralATAPSNoColumn) = value
            End Set
        End Property
        
        Public Function IsReferralATAPSNoNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralATAPSNoColumn)
        End Function
        
        Public Sub SetReferralATAPSNoNull()
            Me(Me.tableReferral.ReferralATAPSNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ReferralOrderNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableReferral.ReferralOrderNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ReferralOrderNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReferral.ReferralOrderNoColumn) = value
            End Set
        End Property
        
        Public Function IsReferralOrderNoNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralOrderNoColumn)
        End Function
        
        Public Sub SetReferralOrderNoNull()
            Me(Me.tableReferral.ReferralOrderNoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ReferralRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ReferralRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ReferralRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ReferralRow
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
    Partial Public Class EmailRow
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
                Return CType(Me(Me.tableEmail.EmailGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableEmail.EmailGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsEmailGUIDNull() As Boolean
            Return Me.IsNull(Me.tableEmail.EmailGUIDColumn)
        End Function
        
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
        
    End Class
    
End Class
End Namespace
