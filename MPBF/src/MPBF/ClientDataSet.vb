' Wraps the rows of a client table in strongly typed DataRow and DataTable subclasses, so calling
' code reads and writes client columns through typed properties instead of object indexers. The
' table overrides the four row-event hooks and re-raises each as a typed event carrying the row
' cast to ClientRow. Each row keeps a reference to its owning ClientDataTable, and every property
' uses it to find its column. Each getter casts the stored object to the property's type. Nullable
' columns come with an IsXNull check and a SetXNull writer, and callers must check IsXNull before
' reading a column that may hold DBNull.
Namespace MPBF
Partial Public Class ClientDataSet
    Inherits DataSet
    
    Partial Public Class ClientDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Raised after the base DataTable has finished its own RowChanged handling, so ordinary
        ''' DataTable subscribers are notified before typed subscribers.
        ''' </summary>
        Public Event ClientRowChanged As ClientDataSet.ClientRowChangeEventHandler
        
        ''' <summary>
        ''' Typed counterpart of RowChanging; it fires before the change is committed to the row.
        ''' </summary>
        Public Event ClientRowChanging As ClientDataSet.ClientRowChangeEventHandler
        
        ''' <summary>
        ''' Typed counterpart of RowDeleted; it fires after the row has been marked deleted.
        ''' </summary>
        Public Event ClientRowDeleted As ClientDataSet.ClientRowChangeEventHandler
        
        ''' <summary>
        ''' Typed counterpart of RowDeleting; it fires while the row's values can still be read
        ''' normally.
        ''' </summary>
        Public Event ClientRowDeleting As ClientDataSet.ClientRowChangeEventHandler
        
        ''' <summary>
        ''' Runs for every row change the table reports, such as an add, a column edit or an accept,
        ''' and forwards the DataRowChangeEventArgs action unchanged to the typed event.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Calling the base first keeps the standard RowChanged event in place and runs it
            ' before the typed one.
            MyBase.OnRowChanged(e)
            ' ClientRowChangedEvent is the delegate field that Visual Basic creates for the event,
            ' and it stays Nothing until a handler is added, so the event-args object is only
            ' built when someone listens.
            If (Not (Me.ClientRowChangedEvent) Is Nothing) Then
                ' The cast assumes every row in this table is a ClientRow, which holds when rows
                ' come from this table's own row builder; any other row type would throw
                ' InvalidCastException here.
                RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' An exception thrown by a typed ClientRowChanging handler propagates back through the
        ''' DataRow operation that started it, so a handler can stop the change from being applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' Same listener check as in OnRowChanged, here against the backing field of
            ' ClientRowChanging.
            If (Not (Me.ClientRowChangingEvent) Is Nothing) Then
                RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after Delete has run, so reading current column values from e.Row here goes
        ''' through a deleted row rather than a live one.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ClientRowDeletedEvent) Is Nothing) Then
                RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Base handling runs before the typed event, matching the order used by the other three
        ''' overrides.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' The row is still in its pre-delete state at this point, so typed handlers can still
            ' read its values through the ClientRow properties.
            If (Not (Me.ClientRowDeletingEvent) Is Nothing) Then
                RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row,ClientRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ClientRow
        Inherits DataRow
        
        ''' <summary>
        ''' Friend, so only code in this assembly, in practice the table's row-creation path with
        ''' its DataRowBuilder, can make a ClientRow; callers obtain rows from the table, not with
        ''' New.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Must run before any property access, because every getter and setter below indexes
            ' through tableClient; assigning ClientGUID before this line would dereference
            ' Nothing.
            Me.tableClient = CType(Me.Table,ClientDataTable)
            ' Every new row starts with a fresh random Guid in ClientGUID. A value written into
            ' the column later, for example from loaded data, replaces it.
            Me.ClientGUID = System.Guid.NewGuid
        End Sub
        
        ''' <summary>
        ''' Unlike the other properties, this getter has no StrongTypingException wrapper, and the
        ''' type has no SetClientGUIDNull, so the key is expected to always hold a value once the
        ''' constructor has set it.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                ' If the column did hold DBNull, this cast would surface the raw
                ' InvalidCastException instead of the StrongTypingException that the other getters
                ' produce.
                Return CType(Me(Me.tableClient.ClientGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Can only return True if ClientGUID was overwritten with DBNull through the indexer,
        ''' since the constructor always fills it.
        ''' </summary>
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function
        
        ''' <summary>
        ''' Pattern shared by the string, date, number and Guid properties below: the getter casts
        ''' the stored object, and a DBNull becomes a StrongTypingException that names the column.
        ''' </summary>
        Public Property FirstName() As String
            Get
                Try 
                    ' The Visual Basic CType from Object to String rejects DBNull.Value with
                    ' InvalidCastException. It does not return Nothing or an empty string.
                    Return CType(Me(Me.tableClient.FirstNameColumn),String)
                Catch e As InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception, so the
                    ' failing conversion stays visible to the caller.
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing through the DataRow indexer validates the value against the column, and
                ' on a row that is attached and not in edit mode it raises the table's row-change
                ' events and so reaches OnRowChanging and OnRowChanged above.
                Me(Me.tableClient.FirstNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Callers should test this before reading FirstName. For a row whose first name was never
        ''' set, it returns True and the FirstName getter would throw.
        ''' </summary>
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function
        
        ''' <summary>
        ''' Convert.DBNull is DBNull.Value; this is the only typed way to clear the column, because
        ''' the setter only takes a String.
        ''' </summary>
        Public Sub SetFirstNameNull()
            Me(Me.tableClient.FirstNameColumn) = System.Convert.DBNull
        End Sub
        
        Public Property LastName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.LastNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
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
            Me(Me.tableClient.LastNameColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Stored as its own column and read back as-is; nothing in this class builds it from
        ''' FirstName and LastName, so changing those leaves it untouched.
        ''' </summary>
        Public Property ClientFirstLastName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientFirstLastNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes only this column; it is not checked against the separate FirstName and
                ' LastName values.
                Me(Me.tableClient.ClientFirstLastNameColumn) = value
            End Set
        End Property
        
        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientFirstLastNameColumn)
        End Function
        
        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableClient.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Stored independently, like ClientFirstLastName; the two combined-name columns are not
        ''' kept in step by the row.
        ''' </summary>
        Public Property ClientLastFirstName() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientLastFirstNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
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
            Me(Me.tableClient.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The cast unboxes the stored DateTime. A missing birth date shows up as DBNull, caught
        ''' and rethrown as StrongTypingException, not as Date.MinValue.
        ''' </summary>
        Public Property DateOfBirth() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.DateOfBirthColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DateOfBirth because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Storing a Date here does not change ClientAge; the row performs no derivation
                ' between the two columns.
                Me(Me.tableClient.DateOfBirthColumn) = value
            End Set
        End Property
        
        Public Function IsDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.tableClient.DateOfBirthColumn)
        End Function
        
        Public Sub SetDateOfBirthNull()
            Me(Me.tableClient.DateOfBirthColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Read from its own column and not computed from DateOfBirth in this class, so it reflects
        ''' whatever value was last stored.
        ''' </summary>
        Public Property ClientAge() As Integer
            Get
                Try 
                    ' The CType from Object to Integer goes through the Visual Basic conversion
                    ' routines, which throw InvalidCastException on DBNull; that exception is what
                    ' the Catch turns into a StrongTypingException.
                    Return CType(Me(Me.tableClient.ClientAgeColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientAge because it is DBNull.", e)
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
            Me(Me.tableClient.ClientAgeColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Free-text column; an empty string and DBNull are distinct states, and only DBNull makes
        ''' the getter throw.
        ''' </summary>
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.NotesColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Notes because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.NotesColumn) = value
            End Set
        End Property
        
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableClient.NotesColumn)
        End Function
        
        Public Sub SetNotesNull()
            Me(Me.tableClient.NotesColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Unlike ClientGUID, this Guid column may legitimately be DBNull, so its getter is wrapped
        ''' and it has a matching null pair.
        ''' </summary>
        Public Property OccupationGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.OccupationGUIDColumn),System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value OccupationGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning Guid.Empty stores a real value, not a null, so IsOccupationGUIDNull
                ' will still return False afterwards.
                Me(Me.tableClient.OccupationGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsOccupationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.OccupationGUIDColumn)
        End Function
        
        Public Sub SetOccupationGUIDNull()
            ' Clearing the reference this way is the only typed option, because a Guid value
            ' cannot be Nothing.
            Me(Me.tableClient.OccupationGUIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Nullable Guid column, handled like OccupationGUID: check IsHealthFundGUIDNull before
        ''' reading.
        ''' </summary>
        Public Property HealthFundGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.HealthFundGUIDColumn),System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HealthFundGUID because it is DBNull.", e)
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
            Me(Me.tableClient.HealthFundGUIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Kept as a String, so any leading zeros or separators are preserved exactly as written.
        ''' </summary>
        Public Property HealthFundMemberID() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.HealthFundMemberIDColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HealthFundMemberID because it is DBNull.", e)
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
            Me(Me.tableClient.HealthFundMemberIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Stored as a String, so no numeric parsing happens on read or write.
        ''' </summary>
        Public Property MedicareNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.MedicareNoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicareNo because it is DBNull.", e)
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
            Me(Me.tableClient.MedicareNoColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Kept as a String rather than a Date, so the row does no date parsing or validation and
        ''' returns the text exactly as stored.
        ''' </summary>
        Public Property MedicareExpiry() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.MedicareExpiryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicareExpiry because it is DBNull.", e)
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
            Me(Me.tableClient.MedicareExpiryColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A Boolean cannot represent a missing answer, so a DBNull flag throws here instead of
        ''' reading as False; IsSMS_ReminderNull separates "not set" from False.
        ''' </summary>
        Public Property SMS_Reminder() As Boolean
            Get
                Try 
                    ' The CType from Object to Boolean also rejects DBNull with
                    ' InvalidCastException, which the Catch below rewraps.
                    Return CType(Me(Me.tableClient.SMS_ReminderColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SMS_Reminder because it is DBNull.", e)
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
            Me(Me.tableClient.SMS_ReminderColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Same tri-state behaviour as SMS_Reminder: True, False, or DBNull, and DBNull is only
        ''' visible through IsEmail_ReminderNull.
        ''' </summary>
        Public Property Email_Reminder() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.Email_ReminderColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Email_Reminder because it is DBNull.", e)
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
            Me(Me.tableClient.Email_ReminderColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Third reminder flag, independent of the other two; setting one does not affect the
        ''' others.
        ''' </summary>
        Public Property Phone_Reminder() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.Phone_ReminderColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Phone_Reminder because it is DBNull.", e)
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
            Me(Me.tableClient.Phone_ReminderColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Nullable Guid column; reading it while DBNull throws StrongTypingException, so test
        ''' IsClientTitleGUIDNull first.
        ''' </summary>
        Public Property ClientTitleGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientTitleGUIDColumn),System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientTitleGUID because it is DBNull.", e)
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
            Me(Me.tableClient.ClientTitleGUIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Another nullable Guid column; SetPreferredPaymentTypeGUIDNull is the way to clear it.
        ''' </summary>
        Public Property PreferredPaymentTypeGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.PreferredPaymentTypeGUIDColumn),System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredPaymentTypeGUID because it is DBNull.", e)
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
            Me(Me.tableClient.PreferredPaymentTypeGUIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Not updated automatically when other columns change; the row only returns what was last
        ''' stored here.
        ''' </summary>
        Public Property ClientLastUpdated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientLastUpdatedColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastUpdated because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The Date is stored unchanged; no time-zone or Kind conversion is applied by this
                ' setter.
                Me(Me.tableClient.ClientLastUpdatedColumn) = value
            End Set
        End Property
        
        Public Function IsClientLastUpdatedNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastUpdatedColumn)
        End Function
        
        Public Sub SetClientLastUpdatedNull()
            Me(Me.tableClient.ClientLastUpdatedColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Integer column read through the same Visual Basic conversion as ClientAge, so DBNull
        ''' surfaces as StrongTypingException.
        ''' </summary>
        Public Property ClientLastUpdatedBy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientLastUpdatedByColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastUpdatedBy because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientLastUpdatedByColumn) = value
            End Set
        End Property
        
        Public Function IsClientLastUpdatedByNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientLastUpdatedByColumn)
        End Function
        
        Public Sub SetClientLastUpdatedByNull()
            Me(Me.tableClient.ClientLastUpdatedByColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Unlike ClientGUID, this is not filled in by the constructor, so on a freshly created row
        ''' it is not set by this class and reading it may throw.
        ''' </summary>
        Public Property ClientCreated() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCreatedColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientCreated because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCreatedColumn) = value
            End Set
        End Property
        
        Public Function IsClientCreatedNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCreatedColumn)
        End Function
        
        Public Sub SetClientCreatedNull()
            Me(Me.tableClient.ClientCreatedColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Set by nothing in this class, so a new row reads it as unset unless a value is stored
        ''' explicitly.
        ''' </summary>
        Public Property ClientCreatedBy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientCreatedByColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientCreatedBy because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientCreatedByColumn) = value
            End Set
        End Property
        
        Public Function IsClientCreatedByNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientCreatedByColumn)
        End Function
        
        Public Sub SetClientCreatedByNull()
            Me(Me.tableClient.ClientCreatedByColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Tri-state like the reminder flags: a DBNull value is reported only by IsDeceasedNull and
        ''' makes this getter throw.
        ''' </summary>
        Public Property Deceased() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.DeceasedColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Deceased because it is DBNull.", e)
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
            Me(Me.tableClient.DeceasedColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Reading a DBNull here throws instead of defaulting to False, so callers should check
        ''' IsPrivacyFormSignedNull first.
        ''' </summary>
        Public Property PrivacyFormSigned() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.PrivacyFormSignedColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PrivacyFormSigned because it is DBNull.", e)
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
            Me(Me.tableClient.PrivacyFormSignedColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Nullable Guid column with the same get, check and clear pattern as the other Guid
        ''' columns below ClientGUID.
        ''' </summary>
        Public Property BenefitTypeGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClient.BenefitTypeGUIDColumn),System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value BenefitTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.BenefitTypeGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsBenefitTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.BenefitTypeGUIDColumn)
        End Function
        
        Public Sub SetBenefitTypeGUIDNull()
            Me(Me.tableClient.BenefitTypeGUIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Integer column; a zero stored here is a real value and is distinct from the DBNull
        ''' reported by IsClientPractitionerIDNull.
        ''' </summary>
        Public Property ClientPractitionerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.ClientPractitionerIDColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientPractitionerID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.ClientPractitionerIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientPractitionerIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientPractitionerIDColumn)
        End Function
        
        Public Sub SetClientPractitionerIDNull()
            Me(Me.tableClient.ClientPractitionerIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Free-text column kept apart from OccupationGUID; the row does not require the two to
        ''' agree.
        ''' </summary>
        Public Property OccupationDetails() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.OccupationDetailsColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value OccupationDetails because it is DBNull.", e)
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
            Me(Me.tableClient.OccupationDetailsColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Integer column with no logic attached in this class; a stored value stays as written
        ''' until it is set again or cleared with SetAppointmentQtyOnLoadNull.
        ''' </summary>
        Public Property AppointmentQtyOnLoad() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableClient.AppointmentQtyOnLoadColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentQtyOnLoad because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.AppointmentQtyOnLoadColumn) = value
            End Set
        End Property
        
        Public Function IsAppointmentQtyOnLoadNull() As Boolean
            Return Me.IsNull(Me.tableClient.AppointmentQtyOnLoadColumn)
        End Function
        
        Public Sub SetAppointmentQtyOnLoadNull()
            Me(Me.tableClient.AppointmentQtyOnLoadColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Stored as a String; this property does not restrict which values are accepted.
        ''' </summary>
        Public Property Gender() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient.GenderColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Gender because it is DBNull.", e)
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
            Me(Me.tableClient.GenderColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Last of the Boolean flags, with the same behaviour: True, False, or DBNull, and DBNull
        ''' makes the getter throw.
        ''' </summary>
        Public Property MailingList() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient.MailingListColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MailingList because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient.MailingListColumn) = value
            End Set
        End Property
        
        Public Function IsMailingListNull() As Boolean
            Return Me.IsNull(Me.tableClient.MailingListColumn)
        End Function
        
        ''' <summary>
        ''' Writing DBNull through the indexer goes through the same column validation and row
        ''' events as any other write.
        ''' </summary>
        Public Sub SetMailingListNull()
            Me(Me.tableClient.MailingListColumn) = System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
