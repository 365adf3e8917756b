' Strongly typed access to a client record in a letter-data DataSet: each property of the client
' row reads or writes one column of its table through the base DataRow indexer. Most columns come
' with a pair of methods, one that tests the column for DBNull and one that stores DBNull in it.
' Getters convert the stored object to the declared type, and a failed conversion is rethrown as
' StrongTypingException, so callers test the matching null method before reading. The row reaches
' every column through its tableClient field, which must refer to the table that owns the row
' before any member is used. A small event-argument class and handler delegates describe row
' changes to listeners.
Namespace MPBF
Partial Public Class dpClientLetterDataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table whose column objects key every read and write in this row; the properties
        ''' never look a column up by name or ordinal.
        ''' </summary>
        Private tableClient As ClientDataTable
        
        ''' <summary>
        ''' Free-text column returned as String; a stored DBNull is not turned into Nothing or an
        ''' empty string but makes the getter throw.
        ''' </summary>
        Public Property Notes() As String
            Get
                Try 
                    ' CType from a boxed DBNull to String raises InvalidCastException, which is
                    ' the only exception the Catch below turns into a typed error.
                    Return CType(Me(Me.tableClient.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message assumes DBNull, but any stored value that cannot be cast to the
                    ' property type reaches this line the same way, with the original exception
                    ' kept as the inner exception.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Notes because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes through the DataRow indexer, so the column's own type and constraint
                ' checks, row state changes and table change events apply exactly as for untyped
                ' access.
                Me(Me.tableClient.NotesColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guard to call before reading Notes: when it returns True the getter would throw, so
        ''' callers branch here instead of catching StrongTypingException.
        ''' </summary>
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableClient.NotesColumn)
        End Function
        
        Public Sub SetNotesNull()
            ' Convert.DBNull is DBNull.Value, so after this call IsNotesNull returns True and
            ' reading Notes throws until a new string is assigned.
            Me(Me.tableClient.NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guid-typed column; Guid.Empty is a real value here, so assigning it leaves
        ''' IsOccupationGUIDNull False, while SetOccupationGUIDNull is the only way in this class to
        ''' mark the reference as absent.
        ''' </summary>
        Public Property OccupationGUID() As Global.System.Guid
            Get
                Try 
                    ' Unboxing a DBNull into a Guid fails with InvalidCastException, so a client
                    ' without an occupation reference throws here rather than yielding Guid.Empty.
                    Return CType(Me(Me.tableClient.OccupationGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value OccupationGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.OccupationGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsOccupationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.OccupationGUIDColumn)
        End Function
        
        Public Sub SetOccupationGUIDNull()
            Me(Me.tableClient.OccupationGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Text held alongside OccupationGUID; the two columns are set independently, so a row can
        ''' hold a Guid with a DBNull name or the reverse.
        ''' </summary>
        Public Property Occupation() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.OccupationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Occupation because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.OccupationColumn) = value
            End Set
        End Property
        
        Public Function IsOccupationNull() As Boolean
            Return Me.IsNull(Me.tableClient.OccupationColumn)
        End Function
        
        Public Sub SetOccupationNull()
            Me(Me.tableClient.OccupationColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Works like OccupationGUID: a DBNull value throws on read, and Guid.Empty counts as set.
        ''' </summary>
        Public Property HealthFundGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.HealthFundGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HealthFundGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.HealthFundGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsHealthFundGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.HealthFundGUIDColumn)
        End Function
        
        Public Sub SetHealthFundGUIDNull()
            Me(Me.tableClient.HealthFundGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Stored separately from HealthFundGUID; nothing in this row keeps the name and the Guid
        ''' in step.
        ''' </summary>
        Public Property HealthFund() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.HealthFundColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HealthFund because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.HealthFundColumn) = value
            End Set
        End Property
        
        Public Function IsHealthFundNull() As Boolean
            Return Me.IsNull(Me.tableClient.HealthFundColumn)
        End Function
        
        Public Sub SetHealthFundNull()
            Me(Me.tableClient.HealthFundColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' String column, so identifiers with leading zeros or letters are stored as given without
        ''' numeric conversion.
        ''' </summary>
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
        
        Public Function IsHealthFundMemberIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.HealthFundMemberIDColumn)
        End Function
        
        Public Sub SetHealthFundMemberIDNull()
            Me(Me.tableClient.HealthFundMemberIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Kept as String; a value such as "0123" keeps its leading zero because no numeric parse
        ''' happens in either accessor.
        ''' </summary>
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
        
        Public Function IsMedicareNoNull() As Boolean
            Return Me.IsNull(Me.tableClient.MedicareNoColumn)
        End Function
        
        Public Sub SetMedicareNoNull()
            Me(Me.tableClient.MedicareNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Expiry is typed as String, not a date, so no parsing or range check happens here and any
        ''' text is accepted and returned unchanged.
        ''' </summary>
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
        
        Public Function IsMedicareExpiryNull() As Boolean
            Return Me.IsNull(Me.tableClient.MedicareExpiryColumn)
        End Function
        
        Public Sub SetMedicareExpiryNull()
            Me(Me.tableClient.MedicareExpiryColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Nullable flag: a row can be True, False or DBNull, and reading the DBNull state throws
        ''' instead of defaulting to False, so test IsSMS_ReminderNull first when a missing value
        ''' should mean no reminder.
        ''' </summary>
        Public Property SMS_Reminder() As Boolean
            Get
                Try 
                    ' Unboxing DBNull to Boolean raises InvalidCastException, which the Catch
                    ' below converts.
                    Return CType(Me(Me.tableClient.SMS_ReminderColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value SMS_Reminder because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.SMS_ReminderColumn) = value
            End Set
        End Property
        
        Public Function IsSMS_ReminderNull() As Boolean
            Return Me.IsNull(Me.tableClient.SMS_ReminderColumn)
        End Function
        
        Public Sub SetSMS_ReminderNull()
            Me(Me.tableClient.SMS_ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Same three-state behaviour as SMS_Reminder; each reminder flag is stored and cleared on
        ''' its own.
        ''' </summary>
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
        
        Public Function IsEmail_ReminderNull() As Boolean
            Return Me.IsNull(Me.tableClient.Email_ReminderColumn)
        End Function
        
        Public Sub SetEmail_ReminderNull()
            Me(Me.tableClient.Email_ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Third independent reminder flag; setting one flag never changes the other two.
        ''' </summary>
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
        
        Public Function IsPhone_ReminderNull() As Boolean
            Return Me.IsNull(Me.tableClient.Phone_ReminderColumn)
        End Function
        
        Public Sub SetPhone_ReminderNull()
            Me(Me.tableClient.Phone_ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guid reference paired with the ClientTitle text; clearing one with its Set...Null method
        ''' leaves the other untouched.
        ''' </summary>
        Public Property ClientTitleGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientTitleGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientTitleGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientTitleGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientTitleGUIDColumn)
        End Function
        
        Public Sub SetClientTitleGUIDNull()
            Me(Me.tableClient.ClientTitleGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Title text read as stored; an empty string is a value, distinct from the DBNull state
        ''' tested by IsClientTitleNull.
        ''' </summary>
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
        
        Public Function IsClientTitleNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientTitleColumn)
        End Function
        
        Public Sub SetClientTitleNull()
            Me(Me.tableClient.ClientTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guid reference paired with the PaymentType text, with the same DBNull and Guid.Empty
        ''' rules as OccupationGUID.
        ''' </summary>
        Public Property PreferredPaymentTypeGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.PreferredPaymentTypeGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PreferredPaymentTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsPreferredPaymentTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredPaymentTypeGUIDColumn)
        End Function
        
        Public Sub SetPreferredPaymentTypeGUIDNull()
            Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PaymentType() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.PaymentTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PaymentType because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.PaymentTypeColumn) = value
            End Set
        End Property
        
        Public Function IsPaymentTypeNull() As Boolean
            Return Me.IsNull(Me.tableClient.PaymentTypeColumn)
        End Function
        
        Public Sub SetPaymentTypeNull()
            Me(Me.tableClient.PaymentTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Three-state flag: DBNull means unrecorded rather than False, so a letter filter that
        ''' reads this property directly throws on rows where the flag was never recorded.
        ''' </summary>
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
        
        Public Function IsDeceasedNull() As Boolean
            Return Me.IsNull(Me.tableClient.DeceasedColumn)
        End Function
        
        Public Sub SetDeceasedNull()
            Me(Me.tableClient.DeceasedColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Flag with the same three states as Deceased; a False value and a DBNull value are told
        ''' apart only through IsPrivacyFormSignedNull.
        ''' </summary>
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
        
        Public Function IsPrivacyFormSignedNull() As Boolean
            Return Me.IsNull(Me.tableClient.PrivacyFormSignedColumn)
        End Function
        
        Public Sub SetPrivacyFormSignedNull()
            Me(Me.tableClient.PrivacyFormSignedColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Free text kept apart from the Occupation column; either can be DBNull while the other
        ''' holds a value.
        ''' </summary>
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
        
        Public Function IsOccupationDetailsNull() As Boolean
            Return Me.IsNull(Me.tableClient.OccupationDetailsColumn)
        End Function
        
        Public Sub SetOccupationDetailsNull()
            Me(Me.tableClient.OccupationDetailsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Identifier kept as String, so values like "C-007" or "0042" keep their exact text, and
        ''' uniqueness is enforced only if the table's column defines it.
        ''' </summary>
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
        
        ''' <summary>
        ''' Optional name column; callers needing a fallback check IsPreferredNameNull and choose
        ''' another name themselves, because the getter supplies none.
        ''' </summary>
        Public Property PreferredName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.PreferredNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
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
            ' Last of the Set...Null methods; each of them writes the same DBNull marker into its
            ' own column.
            Me(Me.tableClient.PreferredNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ClientRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row the change applies to, fixed when the event object is built.
        ''' </summary>
        Private eventRow As ClientRow
        
        ''' <summary>
        ''' Kind of change, such as Add, Change or Delete, as reported by the DataRowAction value
        ''' passed in.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments as given, with no null check, so a handler may receive Nothing as
        ''' Row if the raiser passes it.
        ''' </summary>
        Public Sub New(ByVal row As ClientRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Read-only, so handlers see the row that raised the event but cannot swap it for another.
        ''' </summary>
        Public ReadOnly Property Row() As ClientRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Lets one handler branch on the kind of change instead of subscribing per action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signatures follow the standard sender plus EventArgs pattern, each with its own
    ''' typed argument so handlers read the row without casting.
    ''' </summary>
    Public Delegate Sub AddressRowChangeEventHandler(ByVal sender As Object, ByVal e As AddressRowChangeEvent)
    
    ''' <summary>
    ''' Pairs with ClientRowChangeEvent above: handlers receive the changed ClientRow and the
    ''' DataRowAction through its Row and Action properties.
    ''' </summary>
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)
    
    Public Delegate Sub EmailRowChangeEventHandler(ByVal sender As Object, ByVal e As EmailRowChangeEvent)
    
    ''' <summary>
    ''' Same pattern as the delegates above, applied to phone row changes.
    ''' </summary>
    Public Delegate Sub PhoneRowChangeEventHandler(ByVal sender As Object, ByVal e As PhoneRowChangeEvent)
    
End Class
End Namespace
