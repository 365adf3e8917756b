' Gives typed, per-column access to rows of the Referrers and Items tables in this dataset, on top
' of the untyped DataRow indexer. Each ReferrersRow property reads or writes its value through the
' column objects of the table it caches in tableReferrers, casting the stored Object to the
' column's .NET type. Most getters turn the InvalidCastException that DBNull causes into a
' StrongTypingException that names the column and table. The paired IsXNull and SetXNull methods
' let callers test for DBNull before reading a value, and clear one. ReferralRow moves to the
' parent row through the relation named "Referral_Referrers".
Option Strict Off
Option Explicit On
Partial Public Class AppointmentDayList
    Inherits Global.System.Data.DataSet

    Partial Public Class ReferrersRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Every accessor below goes through this field's column objects, so it must point at the
        ''' table that holds this row before any property or IsXNull method is used. If it is
        ''' Nothing, each access fails with NullReferenceException before the column lookup.
        ''' </summary>
        Private tableReferrers As ReferrersDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerPhone1() As String
            Get
                ' The Try guards only the cast. Looking up the column and reading the row indexer
                ' happen inside it, but their own exceptions, such as reading a deleted row, are
                ' not InvalidCastException and pass through unchanged.
                Try
                    ' The indexer returns Object. When the cell holds DBNull, CType to String
                    ' raises InvalidCastException, which the Catch below turns into a typed error.
                    ' Callers that may meet missing data should call IsReferrerPhone1Null first
                    ' instead of catching.
                    Return CType(Me(Me.tableReferrers.ReferrerPhone1Column), String)
                Catch e As Global.System.InvalidCastException
                    ' The original exception is kept as InnerException. Any InvalidCastException
                    ' from this cast gets the same DBNull message, so the inner exception is where
                    ' to look for the real cause.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerPhone1' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Writing through the indexer runs the row's normal column-change handling,
                ' including constraint checks and RowState tracking. To store DBNull, use
                ' SetReferrerPhone1Null, because this setter takes a String.
                Me(Me.tableReferrers.ReferrerPhone1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerPhone2() As String
            Get
                Try
                    ' Follows the same read-then-cast pattern as ReferrerPhone1. A DBNull in the
                    ' second phone column raises its own StrongTypingException, so each phone must
                    ' be null-checked separately.
                    Return CType(Me(Me.tableReferrers.ReferrerPhone2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerPhone2' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerPhone2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerFax() As String
            Get
                Try
                    ' A fax value is only returned when the cell holds a string. For a referrer
                    ' with no fax recorded, test with IsReferrerFaxNull before reading, or the
                    ' getter throws.
                    Return CType(Me(Me.tableReferrers.ReferrerFaxColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerFax' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerFaxColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerAddressLine1() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerAddressLine1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerAddressLine1' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerAddressLine1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerAddressLine2() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerAddressLine2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerAddressLine2' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerAddressLine2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerProviderID() As String
            Get
                Try
                    ' The provider ID is stored and returned as String. No parsing or format check
                    ' happens here, so any text the table holds comes back as it is.
                    Return CType(Me(Me.tableReferrers.ReferrerProviderIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerProviderID' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerProviderIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerEmail() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerEmailColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerEmail' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerEmailColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerGUID() As System.Guid
            Get
                ' Unlike the other getters there is no Try here, so a DBNull in this column
                ' surfaces as a plain InvalidCastException from unboxing, not as a
                ' StrongTypingException.
                Return CType(Me(Me.tableReferrers.ReferrerGUIDColumn), Global.System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                ' The Guid is boxed into the row. Assigning Guid.Empty stores an ordinary value,
                ' not DBNull, so it does not count as missing to DataRow.IsNull.
                Me(Me.tableReferrers.ReferrerGUIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferralSourceGUID() As System.Guid
            Get
                Try
                    ' Guid is a value type, so the getter cannot return Nothing for a missing
                    ' value. A DBNull cell fails the unboxing cast and is reported through
                    ' StrongTypingException. Use IsReferralSourceGUIDNull to tell absent from
                    ' present.
                    Return CType(Me(Me.tableReferrers.ReferralSourceGUIDColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferralSourceGUID' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferralSourceGUIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerTitleGUID() As System.Guid
            Get
                Try
                    ' Same unboxing rule as ReferralSourceGUID. A title reference that was never
                    ' set is DBNull, not an empty Guid, and reading it throws.
                    Return CType(Me(Me.tableReferrers.ReferrerTitleGUIDColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerTitleGUID' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferrerTitleGUIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerPostcodeGUID() As System.Guid
            Get
                Try
                    ' The postcode reference is a Guid, not text. Callers get only the key value
                    ' here and must resolve it elsewhere. A DBNull cell throws as with the other
                    ' Guid columns.
                    Return CType(Me(Me.tableReferrers.ReferrerPostcodeGUIDColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerPostcodeGUID' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferrerPostcodeGUIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ArgusEmailAddress() As String
            Get
                Try
                    ' Stored and returned as plain String with no validation of the address
                    ' format. A DBNull cell throws, so check IsArgusEmailAddressNull before
                    ' reading it.
                    Return CType(Me(Me.tableReferrers.ArgusEmailAddressColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ArgusEmailAddress' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ArgusEmailAddressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerSecureMessagingProvider() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerSecureMessagingProviderColumn), String)
                Catch e As Global.System.InvalidCastException
                    ' The message is split over two literals joined with the concatenation
                    ' operator. At run time the text is one unbroken sentence that names the
                    ' column and table.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerSecureMessagingProvider' in table 'Referrers' is DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerSecureMessagingProviderColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferralNetUserID() As String
            Get
                Try
                    ' Like the other identifier columns, this returns the raw string. A DBNull
                    ' cell causes a StrongTypingException, not an empty result.
                    Return CType(Me(Me.tableReferrers.ReferralNetUserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferralNetUserID' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferralNetUserIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property MedicalObjectsUserID() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.MedicalObjectsUserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MedicalObjectsUserID' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.MedicalObjectsUserIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerInactive() As Boolean
            Get
                Try
                    ' A Boolean property has no third state for missing. A DBNull cell throws
                    ' rather than reading as False, so code that treats an unknown flag as active
                    ' must check IsReferrerInactiveNull first.
                    Return CType(Me(Me.tableReferrers.ReferrerInactiveColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerInactive' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Writing False stores an explicit value. Afterwards IsReferrerInactiveNull
                ' returns False even if the column started as DBNull.
                Me(Me.tableReferrers.ReferrerInactiveColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerATAPSCode() As String
            Get
                Try
                    ' Code and type are separate columns, each nullable on its own. Reading one
                    ' never implies the other holds a value.
                    Return CType(Me(Me.tableReferrers.ReferrerATAPSCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerATAPSCode' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerATAPSCodeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferrerATAPSType() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerATAPSTypeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReferrerATAPSType' in table 'Referrers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerATAPSTypeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ReferralRow() As ReferralRow
            Get
                ' Looks up the relation by name on this row's own table on each call, then follows
                ' it to the parent row. GetParentRow returns Nothing when no parent row has
                ' matching key values, so callers must handle a Nothing result.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Referral_Referrers")), ReferralRow)
            End Get
            Set(ByVal value As ReferralRow)
                ' SetParentRow writes the parent row's key values into this row's child columns of
                ' the named relation. That links the two rows by value, with no stored reference.
                Me.SetParentRow(value, Me.Table.ParentRelations("Referral_Referrers"))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerFirstNameNull() As Boolean
            ' DataRow.IsNull is True only when the cell holds DBNull. This is the check to make
            ' before reading the matching typed property, which would otherwise throw.
            Return Me.IsNull(Me.tableReferrers.ReferrerFirstNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerFirstNameNull()
            ' Convert.DBNull is the same object as DBNull.Value. Assigning it runs normal change
            ' handling, and a column that does not allow nulls can reject it with
            ' NoNullAllowedException.
            Me(Me.tableReferrers.ReferrerFirstNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerLastNameNull() As Boolean
            ' Same DBNull test as the first-name check, but for the last-name column. The two name
            ' parts are tested independently.
            Return Me.IsNull(Me.tableReferrers.ReferrerLastNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerLastNameNull()
            Me(Me.tableReferrers.ReferrerLastNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerOrganisationNull() As Boolean
            ' Returns whether the organisation cell holds DBNull. This is the check to make before
            ' reading that column.
            Return Me.IsNull(Me.tableReferrers.ReferrerOrganisationColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerOrganisationNull()
            Me(Me.tableReferrers.ReferrerOrganisationColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerPhone1Null() As Boolean
            ' True exactly when the ReferrerPhone1 getter would throw because of DBNull. A False
            ' result means the cast to String is expected to succeed.
            Return Me.IsNull(Me.tableReferrers.ReferrerPhone1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerPhone1Null()
            ' After this call IsReferrerPhone1Null returns True, and the ReferrerPhone1 getter
            ' throws until a new string is assigned.
            Me(Me.tableReferrers.ReferrerPhone1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerPhone2Null() As Boolean
            ' Checks the second phone column only. A referrer can have Phone2 set while Phone1 is
            ' DBNull.
            Return Me.IsNull(Me.tableReferrers.ReferrerPhone2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerPhone2Null()
            Me(Me.tableReferrers.ReferrerPhone2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerFaxNull() As Boolean
            ' Use this before reading ReferrerFax. A missing fax number is stored as DBNull, so
            ' reading it directly raises StrongTypingException.
            Return Me.IsNull(Me.tableReferrers.ReferrerFaxColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerFaxNull()
            Me(Me.tableReferrers.ReferrerFaxColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerAddressLine1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerAddressLine1Null()
            Me(Me.tableReferrers.ReferrerAddressLine1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerAddressLine2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerAddressLine2Null()
            Me(Me.tableReferrers.ReferrerAddressLine2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerProviderIDNull() As Boolean
            ' Guards ReferrerProviderID. Because the value is a String, callers cannot rely on an
            ' empty string to mean missing, since only DBNull makes this return True.
            Return Me.IsNull(Me.tableReferrers.ReferrerProviderIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerProviderIDNull()
            Me(Me.tableReferrers.ReferrerProviderIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerEmailNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerEmailColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerEmailNull()
            Me(Me.tableReferrers.ReferrerEmailColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferralSourceGUIDNull() As Boolean
            ' For Guid columns this is the only way to detect a missing value without an
            ' exception, because the getter cannot return Nothing for a value type.
            Return Me.IsNull(Me.tableReferrers.ReferralSourceGUIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferralSourceGUIDNull()
            ' Clears the referral source reference to DBNull. Guid.Empty is not used as a marker,
            ' so the getter throws afterwards until a Guid is assigned.
            Me(Me.tableReferrers.ReferralSourceGUIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerTitleGUIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerTitleGUIDNull()
            Me(Me.tableReferrers.ReferrerTitleGUIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerPostcodeGUIDNull() As Boolean
            ' Same pattern for the postcode Guid. Check this before reading ReferrerPostcodeGUID
            ' to avoid the exception.
            Return Me.IsNull(Me.tableReferrers.ReferrerPostcodeGUIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerPostcodeGUIDNull()
            Me(Me.tableReferrers.ReferrerPostcodeGUIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsArgusEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ArgusEmailAddressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetArgusEmailAddressNull()
            Me(Me.tableReferrers.ArgusEmailAddressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerSecureMessagingProviderNull() As Boolean
            ' Guards the secure messaging provider string. Rows with no provider chosen hold
            ' DBNull here.
            Return Me.IsNull(Me.tableReferrers.ReferrerSecureMessagingProviderColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerSecureMessagingProviderNull()
            Me(Me.tableReferrers.ReferrerSecureMessagingProviderColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferralNetUserIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferralNetUserIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferralNetUserIDNull()
            Me(Me.tableReferrers.ReferralNetUserIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsMedicalObjectsUserIDNull() As Boolean
            ' Returns True only for DBNull. An assigned but empty user ID string counts as
            ' present.
            Return Me.IsNull(Me.tableReferrers.MedicalObjectsUserIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetMedicalObjectsUserIDNull()
            Me(Me.tableReferrers.MedicalObjectsUserIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerInactiveNull() As Boolean
            ' Lets callers tell an unknown inactive flag apart from an explicit False before
            ' reading the Boolean property.
            Return Me.IsNull(Me.tableReferrers.ReferrerInactiveColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerInactiveNull()
            ' Puts the flag back to the unknown state. Afterwards ReferrerInactive throws on read
            ' until True or False is assigned.
            Me(Me.tableReferrers.ReferrerInactiveColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerATAPSCodeNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerATAPSCodeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerATAPSCodeNull()
            Me(Me.tableReferrers.ReferrerATAPSCodeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsReferrerATAPSTypeNull() As Boolean
            ' Checks the ATAPS type column on its own. It is independent of the ATAPS code check
            ' above.
            Return Me.IsNull(Me.tableReferrers.ReferrerATAPSTypeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetReferrerATAPSTypeNull()
            ' The ATAPS type column is independent of the code column. Clearing one to DBNull
            ' leaves the other as it was.
            Me(Me.tableReferrers.ReferrerATAPSTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Partial Public Class ItemsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Cached once in the constructor so that typed accessors can reach the Items table's
        ''' column objects without casting Me.Table on each call.
        ''' </summary>
        Private tableItems As ItemsDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor binds this row to the table carried by the builder. Me.Table is
            ' only usable after this call, so it must come before the cast below.
            MyBase.New(rb)
            ' Narrows the generic Table to ItemsDataTable. If the builder belongs to some other
            ' table type, the cast throws InvalidCastException and the row is never created.
            Me.tableItems = CType(Me.Table, ItemsDataTable)
        End Sub

    End Class

End Class
