Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
        
        Private tableClient As ClientDataTable
        
        Public Property ClientEntryTypeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientEntryTypeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientEntryTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientEntryTypeIDColumn)
        End Function
        
        Public Sub SetClientEntryTypeIDNull()
            Me(Me.tableClient.ClientEntryTypeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ThirdPartyBillableGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.ThirdPartyBillableGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ThirdPartyBillableGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ThirdPartyBillableGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsThirdPartyBillableGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ThirdPartyBillableGUIDColumn)
        End Function
        
        Public Sub SetThirdPartyBillableGUIDNull()
            Me(Me.tableClient.ThirdPartyBillableGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property EthnicityGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.EthnicityGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value EthnicityGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.EthnicityGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsEthnicityGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.EthnicityGUIDColumn)
        End Function
        
        Public Sub SetEthnicityGUIDNull()
            Me(Me.tableClient.EthnicityGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FirstAppointmentDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.FirstAppointmentDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FirstAppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.FirstAppointmentDateColumn) = value
            End Set
        End Property
        
        Public Function IsFirstAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstAppointmentDateColumn)
        End Function
        
        Public Sub SetFirstAppointmentDateNull()
            Me(Me.tableClient.FirstAppointmentDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property LastAppointmentDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.LastAppointmentDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value LastAppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.LastAppointmentDateColumn) = value
            End Set
        End Property
        
        Public Function IsLastAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastAppointmentDateColumn)
        End Function
        
        Public Sub SetLastAppointmentDateNull()
            Me(Me.tableClient.LastAppointmentDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AppointmentQty() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.AppointmentQtyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AppointmentQty because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.AppointmentQtyColumn) = value
            End Set
        End Property
        
        Public Function IsAppointmentQtyNull() As Boolean
            Return Me.IsNull(Me.tableClient.AppointmentQtyColumn)
        End Function
        
        Public Sub SetAppointmentQtyNull()
            Me(Me.tableClient.AppointmentQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AppointmentsAttended() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.AppointmentsAttendedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AppointmentsAttended because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.AppointmentsAttendedColumn) = value
            End Set
        End Property
        
        Public Function IsAppointmentsAttendedNull() As Boolean
            Return Me.IsNull(Me.tableClient.AppointmentsAttendedColumn)
        End Function
        
        Public Sub SetAppointmentsAttendedNull()
            Me(Me.tableClient.AppointmentsAttendedColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MaritalStatusGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.MaritalStatusGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MaritalStatusGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.MaritalStatusGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsMaritalStatusGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.MaritalStatusGUIDColumn)
        End Function
        
        Public Sub SetMaritalStatusGUIDNull()
            Me(Me.tableClient.MaritalStatusGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property AppointmentsCancelled() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.AppointmentsCancelledColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AppointmentsCancelled because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.AppointmentsCancelledColumn) = value
            End Set
        End Property
        
        Public Function IsAppointmentsCancelledNull() As Boolean
            Return Me.IsNull(Me.tableClient.AppointmentsCancelledColumn)
        End Function
        
        Public Sub SetAppointmentsCancelledNull()
            Me(Me.tableClient.AppointmentsCancelledColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomText1() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomText1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomText1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomText1Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomText1Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomText1Column)
        End Function
        
        Public Sub SetClientCustomText1Null()
            Me(Me.tableClient.ClientCustomText1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomText2() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomText2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomText2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomText2Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomText2Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomText2Column)
        End Function
        
        Public Sub SetClientCustomText2Null()
            Me(Me.tableClient.ClientCustomText2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomCheck1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomCheck1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomCheck1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomCheck1Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomCheck1Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomCheck1Column)
        End Function
        
        Public Sub SetClientCustomCheck1Null()
            Me(Me.tableClient.ClientCustomCheck1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomCheck2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomCheck2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomCheck2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomCheck2Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomCheck2Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomCheck2Column)
        End Function
        
        Public Sub SetClientCustomCheck2Null()
            Me(Me.tableClient.ClientCustomCheck2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomCheck3() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomCheck3Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomCheck3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomCheck3Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomCheck3Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomCheck3Column)
        End Function
        
        Public Sub SetClientCustomCheck3Null()
            Me(Me.tableClient.ClientCustomCheck3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomCheck4() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomCheck4Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomCheck4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomCheck4Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomCheck4Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomCheck4Column)
        End Function
        
        Public Sub SetClientCustomCheck4Null()
            Me(Me.tableClient.ClientCustomCheck4Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomCheck5() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomCheck5Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomCheck5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomCheck5Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomCheck5Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomCheck5Column)
        End Function
        
        Public Sub SetClientCustomCheck5Null()
            Me(Me.tableClient.ClientCustomCheck5Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomDate1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomDate1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomDate1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomDate1Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomDate1Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomDate1Column)
        End Function
        
        Public Sub SetClientCustomDate1Null()
            Me(Me.tableClient.ClientCustomDate1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ClientCustomDate2() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCustomDate2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientCustomDate2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCustomDate2Column) = value
            End Set
        End Property
        
        Public Function IsClientCustomDate2Null() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCustomDate2Column)
        End Function
        
        Public Sub SetClientCustomDate2Null()
            Me(Me.tableClient.ClientCustomDate2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MedicareReferenceNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.MedicareReferenceNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicareReferenceNumber because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.MedicareReferenceNumberColumn) = value
            End Set
        End Property
        
        Public Function IsMedicareReferenceNumberNull() As Boolean
            Return Me.IsNull(Me.tableClient.MedicareReferenceNumberColumn)
        End Function
        
        Public Sub SetMedicareReferenceNumberNull()
            Me(Me.tableClient.MedicareReferenceNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MedicareDetailsLastVerifiedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.MedicareDetailsLastVerifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MedicareDetailsLastVerifiedDate because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.MedicareDetailsLastVerifiedDateColumn) = value
            End Set
        End Property
        
        Public Function IsMedicareDetailsLastVerifiedDateNull() As Boolean
            Return Me.IsNull(Me.tableClient.MedicareDetailsLastVerifiedDateColumn)
        End Function
        
        Public Sub SetMedicareDetailsLastVerifiedDateNull()
            Me(Me.tableClient.MedicareDetailsLastVerifiedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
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
        
        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.FriendlyClientIDColumn)
        End Function
        
        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableClient.FriendlyClientIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PreferredName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.PreferredNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    PreferredName = ""
                End Try
            End Get
            Set
                Me(Me.tableClient.PreferredNameColumn) = value
            End Set
        End Property
        
        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredNameColumn)
        End Function
        
        Public Sub SetPreferredNameNull()
            Me(Me.tableClient.PreferredNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property RedFlag() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.RedFlagColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value RedFlag because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.RedFlagColumn) = value
            End Set
        End Property
        
        Public Function IsRedFlagNull() As Boolean
            Return Me.IsNull(Me.tableClient.RedFlagColumn)
        End Function
        
        Public Sub SetRedFlagNull()
            Me(Me.tableClient.RedFlagColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property RedFlagNote() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.RedFlagNoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value RedFlagNote because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.RedFlagNoteColumn) = value
            End Set
        End Property
        
        Public Function IsRedFlagNoteNull() As Boolean
            Return Me.IsNull(Me.tableClient.RedFlagNoteColumn)
        End Function
        
        Public Sub SetRedFlagNoteNull()
            Me(Me.tableClient.RedFlagNoteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ClientRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ClientRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ClientRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ClientRow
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
    
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)
End Class
End Namespace
