' Holds two scalar lookups against the Appointments table, the event-argument types and paired
' Updating/Updated events for the client record and each of its child row types, a cleanup step
' and the routine that resets this adapter's per-instance state. Each lookup builds a
' parameterised command on connDefault, binds the client GUID and stores its result in a class
' field (X38Appoint or Gx_cnt) as well as returning it. Initialize resets those same fields, so a
' value read from them before any lookup runs is DateTime.MinValue or 0. Each event is raised
' through a private On… method, and only when a handler is attached. Initialize also takes the
' ambient transaction from a thread data slot when none is set, so which transaction it finds
' depends on the calling thread.
Imports System.Data.SqlClient
Imports System.Threading
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Security
Imports MPLicense.ModuleCode
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.Utils


Namespace MPBF.SQL

	Partial Public Class ClientDetailsDataAdapter
		Implements IDataAdapter, IClientDetailsDataAdapter

#Region " Private Methods "

		''' <summary>
		''' Returns the latest AppointmentDate for the client, or DateTime.MinValue when the client
		''' has none. A client with no appointments still yields one row, because MAX over zero rows
		''' gives a single NULL, which the IsDBNull branch maps to MinValue. The result is also left
		''' in X38Appoint for code that reads the field afterwards.
		''' </summary>
		Private Function GetLastAppointmentDate0(ByVal clientGUID As Guid) As DateTime
			' Reset first so that a stale date from an earlier call is never returned when no row
			' comes back.
			X38Appoint = DateTime.MinValue
			Dim reader As IDataReader
			' The NOLOCK table hint makes SQL Server read without taking shared locks, so the
			' maximum can include rows from transactions that have not committed yet.
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
			' The parameter is added only when the command has none, so repeated calls that get
			' back a command already holding @ClientGUID do not end up with a duplicate.
			If (cmd.IDbCommand.Parameters.Count = 0) Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If
			' Binds by position, which works because @ClientGUID is the command's only parameter.
			cmd.SetParameterGuid(0, clientGUID)
			reader = cmd.FetchData()
			' If no row is returned, X38Appoint keeps the MinValue set above.
			If cmd.HasMoreRows Then
				' NULL here means the client has no appointment rows at all, not a missing date on
				' one row.
				If reader.IsDBNull(0) Then
					X38Appoint = DateTime.MinValue
				Else
					X38Appoint = reader.GetDateTime(0)
				End If
			End If
			' The reader is closed before returning so the connection is free for the next command
			' on connDefault.
			reader.Close()
			Return X38Appoint
		End Function

		''' <summary>
		''' Counts the client's appointments that are not cancelled and returns the count, also
		''' leaving it in Gx_cnt. For example, a client with 5 appointment rows, 2 of them with
		''' AppointmentCancelled = 1, gives 3. A client with no rows gives 0, because COUNT(*)
		''' returns a single 0 row.
		''' </summary>
		Private Function GetAppointmentsAttended0(ByVal clientGUID As Guid) As Integer
			' Reset first so that a stale count is never returned when no row is read.
			Gx_cnt = 0
			Dim reader As IDataReader
			' Only rows with AppointmentCancelled exactly 0 are counted, so a NULL in that column
			' is left out along with cancelled rows. NOLOCK lets uncommitted rows be counted.
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) WHERE ( [ClientGUID] = @ClientGUID) and ( [AppointmentCancelled] = 0) ", False)
			' Adds @ClientGUID only when the command has no parameters yet, so repeated calls do
			' not duplicate it.
			If (cmd.IDbCommand.Parameters.Count = 0) Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If
			' Position 0 is the only parameter in this statement.
			cmd.SetParameterGuid(0, clientGUID)
			reader = cmd.FetchData()
			If cmd.HasMoreRows Then
				' COUNT(*) does not return NULL, so this branch only keeps the field at 0
				' defensively.
				If reader.IsDBNull(0) Then
					Gx_cnt = 0
				Else
					' COUNT(*) returns a SQL int, so it is read with GetInt32. COUNT_BIG would
					' need GetInt64 instead.
					Gx_cnt = reader.GetInt32(0)
				End If
			End If
			' Closed before returning so the connection can run the next command.
			reader.Close()
			Return Gx_cnt
		End Function

#End Region

#Region " Public Events "

        ''' <summary>
        ''' Carries one medical-conditions row together with the StatementType (Insert, Update,
        ''' Delete and so on) of the operation being reported to handlers.
        ''' </summary>
        Public Class ClientMedicalConditionsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.ClientMedicalConditionsRow

            ''' <summary>
            ''' Stores the row reference as given. Handlers see the same row object, not a snapshot
            ''' of it.
            ''' </summary>
            Public Sub New(ByVal row As ClientDetailsDataSet.ClientMedicalConditionsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Writable, so a handler can put a different row object on this args instance.
            ''' </summary>
            Public Property Row() As ClientDetailsDataSet.ClientMedicalConditionsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.ClientMedicalConditionsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Same shape as the medical-conditions args, for the top-level client row.
        ''' </summary>
        Public Class ClientEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.ClientRow

            Public Sub New(ByVal row As ClientDetailsDataSet.ClientRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Writable, so a handler can replace the row reference carried by this args instance.
            ''' </summary>
            Public Property Row() As ClientDetailsDataSet.ClientRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.ClientRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for phone rows.
        ''' </summary>
        Public Class PhoneEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.PhoneRow

            Public Sub New(ByVal row As ClientDetailsDataSet.PhoneRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.PhoneRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.PhoneRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for address rows.
        ''' </summary>
        Public Class AddressEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.AddressRow

            Public Sub New(ByVal row As ClientDetailsDataSet.AddressRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.AddressRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.AddressRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for contacts rows.
        ''' </summary>
        Public Class ContactsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.ContactsRow

            Public Sub New(ByVal row As ClientDetailsDataSet.ContactsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.ContactsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.ContactsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for client-medications rows.
        ''' </summary>
        Public Class ClientMedicationsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.ClientMedicationsRow

            Public Sub New(ByVal row As ClientDetailsDataSet.ClientMedicationsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.ClientMedicationsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.ClientMedicationsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>The Clientmedicalconditions updated event</summary>
        Public Event ClientMedicalConditionsUpdated As ClientMedicalConditionsUpdateEventHandler
        ''' <summary>
        ''' ClientMedicalConditionsUpdatedEvent is the backing field Visual Basic creates for the
        ''' event. It stays Nothing until a handler is attached, so nothing is raised when nobody
        ''' listens.
        ''' </summary>
        Private Sub OnClientMedicalConditionsUpdated(ByVal e As ClientMedicalConditionsEventArgs)
            If Not ClientMedicalConditionsUpdatedEvent Is Nothing Then
                RaiseEvent ClientMedicalConditionsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The Clientmedicalconditions updating event</summary>
        Public Event ClientMedicalConditionsUpdating As ClientMedicalConditionsUpdateEventHandler
        ''' <summary>
        ''' Raises the Updating event to any attached handlers with the same args type as the
        ''' Updated event, so handlers receive the row and its StatementType.
        ''' </summary>
        Private Sub OnClientMedicalConditionsUpdating(ByVal e As ClientMedicalConditionsEventArgs)
            If Not ClientMedicalConditionsUpdatingEvent Is Nothing Then
                RaiseEvent ClientMedicalConditionsUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for client-supplements rows.
        ''' </summary>
        Public Class ClientSupplementsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.ClientSupplementsRow

            Public Sub New(ByVal row As ClientDetailsDataSet.ClientSupplementsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.ClientSupplementsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.ClientSupplementsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>The clientsupplements updated event</summary>
        Public Event ClientSupplementsUpdated As ClientSupplementsUpdateEventHandler
        ''' <summary>
        ''' Raises only when the implicit backing field shows at least one handler.
        ''' </summary>
        Private Sub OnClientSupplementsUpdated(ByVal e As ClientSupplementsEventArgs)
            If Not ClientSupplementsUpdatedEvent Is Nothing Then
                RaiseEvent ClientSupplementsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The clientsupplements updating event</summary>
        Public Event ClientSupplementsUpdating As ClientSupplementsUpdateEventHandler
        ''' <summary>
        ''' Same guarded raise, for the Updating event of supplements.
        ''' </summary>
        Private Sub OnClientSupplementsUpdating(ByVal e As ClientSupplementsEventArgs)
            If Not ClientSupplementsUpdatingEvent Is Nothing Then
                RaiseEvent ClientSupplementsUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for referral rows.
        ''' </summary>
        Public Class ReferralEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.ReferralRow

            Public Sub New(ByVal row As ClientDetailsDataSet.ReferralRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.ReferralRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.ReferralRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>The referral updated event</summary>
        Public Event ReferralUpdated As ReferralUpdateEventHandler
        ''' <summary>
        ''' Guarded on the implicit backing field, so nothing happens without handlers.
        ''' </summary>
        Private Sub OnReferralUpdated(ByVal e As ReferralEventArgs)
            If Not ReferralUpdatedEvent Is Nothing Then
                RaiseEvent ReferralUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The referral updating event</summary>
        Public Event ReferralUpdating As ReferralUpdateEventHandler
        Private Sub OnReferralUpdating(ByVal e As ReferralEventArgs)
            If Not ReferralUpdatingEvent Is Nothing Then
                RaiseEvent ReferralUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Same row-plus-StatementType pairing, for email rows.
        ''' </summary>
        Public Class EmailEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ClientDetailsDataSet.EmailRow

            Public Sub New(ByVal row As ClientDetailsDataSet.EmailRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ClientDetailsDataSet.EmailRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDetailsDataSet.EmailRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>The email updated event</summary>
        Public Event EmailUpdated As EmailUpdateEventHandler
        ''' <summary>
        ''' Each remaining On… method follows the same guard-then-raise pattern for its own event.
        ''' </summary>
        Private Sub OnEmailUpdated(ByVal e As EmailEventArgs)
            If Not EmailUpdatedEvent Is Nothing Then
                RaiseEvent EmailUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The email updating event</summary>
        Public Event EmailUpdating As EmailUpdateEventHandler
        Private Sub OnEmailUpdating(ByVal e As EmailEventArgs)
            If Not EmailUpdatingEvent Is Nothing Then
                RaiseEvent EmailUpdating(Me, e)
            End If
        End Sub

        ''' <summary>The phone updated event</summary>
        Public Event PhoneUpdated As PhoneUpdateEventHandler
        ''' <summary>
        ''' Phone events use the PhoneEventArgs declared earlier, with the same guard-then-raise
        ''' pattern.
        ''' </summary>
        Private Sub OnPhoneUpdated(ByVal e As PhoneEventArgs)
            If Not PhoneUpdatedEvent Is Nothing Then
                RaiseEvent PhoneUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The phone updating event</summary>
        Public Event PhoneUpdating As PhoneUpdateEventHandler
        Private Sub OnPhoneUpdating(ByVal e As PhoneEventArgs)
            If Not PhoneUpdatingEvent Is Nothing Then
                RaiseEvent PhoneUpdating(Me, e)
            End If
        End Sub

        ''' <summary>The address updated event</summary>
        Public Event AddressUpdated As AddressUpdateEventHandler
        Private Sub OnAddressUpdated(ByVal e As AddressEventArgs)
            If Not AddressUpdatedEvent Is Nothing Then
                RaiseEvent AddressUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The address updating event</summary>
        Public Event AddressUpdating As AddressUpdateEventHandler
        Private Sub OnAddressUpdating(ByVal e As AddressEventArgs)
            If Not AddressUpdatingEvent Is Nothing Then
                RaiseEvent AddressUpdating(Me, e)
            End If
        End Sub

        ''' <summary>The contacts updated event</summary>
        Public Event ContactsUpdated As ContactsUpdateEventHandler
        Private Sub OnContactsUpdated(ByVal e As ContactsEventArgs)
            If Not ContactsUpdatedEvent Is Nothing Then
                RaiseEvent ContactsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The contacts updating event</summary>
        Public Event ContactsUpdating As ContactsUpdateEventHandler
        Private Sub OnContactsUpdating(ByVal e As ContactsEventArgs)
            If Not ContactsUpdatingEvent Is Nothing Then
                RaiseEvent ContactsUpdating(Me, e)
            End If
        End Sub

        ''' <summary>The clientmedications updated event</summary>
        Public Event ClientMedicationsUpdated As ClientMedicationsUpdateEventHandler
        Private Sub OnClientMedicationsUpdated(ByVal e As ClientMedicationsEventArgs)
            If Not ClientMedicationsUpdatedEvent Is Nothing Then
                RaiseEvent ClientMedicationsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The clientmedications updating event</summary>
        Public Event ClientMedicationsUpdating As ClientMedicationsUpdateEventHandler
        Private Sub OnClientMedicationsUpdating(ByVal e As ClientMedicationsEventArgs)
            If Not ClientMedicationsUpdatingEvent Is Nothing Then
                RaiseEvent ClientMedicationsUpdating(Me, e)
            End If
        End Sub

        ''' <summary>The client updated event</summary>
        Public Event ClientUpdated As ClientUpdateEventHandler
        ''' <summary>
        ''' Client-level events carry ClientEventArgs, whose row is the parent ClientRow rather than
        ''' a child row.
        ''' </summary>
        Private Sub OnClientUpdated(ByVal e As ClientEventArgs)
            If Not ClientUpdatedEvent Is Nothing Then
                RaiseEvent ClientUpdated(Me, e)
            End If
        End Sub

        ''' <summary>The client updating event</summary>
        Public Event ClientUpdating As ClientUpdateEventHandler
        Private Sub OnClientUpdating(ByVal e As ClientEventArgs)
            If Not ClientUpdatingEvent Is Nothing Then
                RaiseEvent ClientUpdating(Me, e)
            End If
        End Sub

#End Region

		''' <summary>
		''' Disposes dsDefault. The appointment lookups build their parameters through dsDefault, so
		''' call this only once the adapter is no longer used.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub


		''' <summary>
		''' Puts every working field back to its starting value: record-found counters to 0, removal
		''' flags to False, query-text fragments to empty strings and each per-column original-value
		''' field to a new Object. It then picks up an ambient transaction if none is set.
		''' </summary>
		Private Sub Initialize()
			' Takes the shared ResourceManager instance, plus a second manager that reads the
			' "Tables" resources embedded in this assembly.
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound11 = 0
			' The SQL text buffer starts empty, so later statement building never sees text left
			' from an earlier use.
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			' Each original-value field gets its own new Object rather than Nothing. Such an
			' instance is not equal to any column value read from a row, and not equal to the
			' other fields' instances.
			m__ClientGUIDOriginal = New Object
			m__MedicalConditionGUIDOriginal = New Object
			_Gxremove167 = False
			RcdFound22 = 0
			m_SubSelTopString22 = ""
			m_WhereStringSub = ""
			' Same reset for the supplement columns' original-value fields, after that group's
			' counter and query-fragment fields.
			m__SupplementQtyOriginal = New Object
			m__SupplementGUIDOriginal = New Object
			_Gxremove163 = False
			RcdFound24 = 0
			m_SubSelTopString24 = ""
			' Same reset for the referral columns' original-value fields.
			m__ReferralDetailsOriginal = New Object
			m__ReferralDateOriginal = New Object
			m__ReferralDurationMonthsOriginal = New Object
			m__ReferralDurationNoOfVisitsOriginal = New Object
			m__IsCurrentReferralOriginal = New Object
			m__EAPReferralNumberOriginal = New Object
			m__EAPReferralQtyUsedOriginal = New Object
			m__ReferralATAPSNoOriginal = New Object
			m__ReferralOrderNoOriginal = New Object
			m__InsuranceTypeIDOriginal = New Object
			m__ReferrerGUIDOriginal = New Object
			m__ReferralReasonGUIDOriginal = New Object
			_Gxremove148 = False
			_Condition = False
			RcdFound60 = 0
			m_SubSelTopString60 = ""
			' Same reset for the email columns' original-value fields.
			m__PrimaryEmailOriginal = New Object
			m__EmailAddressOriginal = New Object
			_Gxremove144 = False
			RcdFound32 = 0
			m_SubSelTopString32 = ""
			' Same reset for the phone columns' original-value fields.
			m__PrimaryPhoneOriginal = New Object
			m__PhoneNoOriginal = New Object
			m__PhoneExtensionOriginal = New Object
			m__PhoneNotesOriginal = New Object
			m__PhoneTypeGUIDOriginal = New Object
			_Gxremove137 = False
			RcdFound54 = 0
			m_SubSelTopString54 = ""
			' Same reset for the address columns' original-value fields.
			m__AddressLine1Original = New Object
			m__AddressLine2Original = New Object
			m__AddressTypeGUIDOriginal = New Object
			m__PostcodeGUIDOriginal = New Object
			_Gxremove130 = False
			RcdFound3 = 0
			m_SubSelTopString3 = ""
			' Same reset for the contacts columns' original-value fields.
			m__ContactDateOriginal = New Object
			m__ContactTimeOriginal = New Object
			m__MessageDetailOriginal = New Object
			m__ContactTypeIDOriginal = New Object
			m__LetterIDOriginal = New Object
			_Gxremove123 = False
			RcdFound26 = 0
			m_SubSelTopString26 = ""
			' Same reset for the medications columns' original-value fields.
			m__MedicationNotesOriginal = New Object
			m__MedicationGUIDOriginal = New Object
			_Gxremove119 = False
			RcdFound23 = 0
			m_SubSelTopString23 = ""
			' Same reset for the client row's own columns, which form the largest group.
			m__MailingListOriginal = New Object
			m__DeceasedOriginal = New Object
			m__PrivacyFormSignedOriginal = New Object
			m__AppointmentQtyOnLoadOriginal = New Object
			m__FriendlyClientIDOriginal = New Object
			m__FirstNameOriginal = New Object
			m__LastNameOriginal = New Object
			m__PreferredNameOriginal = New Object
			m__DateOfBirthOriginal = New Object
			m__NotesOriginal = New Object
			m__HealthFundMemberIDOriginal = New Object
			m__MedicareNoOriginal = New Object
			m__MedicareExpiryOriginal = New Object
			m__SMS_ReminderOriginal = New Object
			m__Email_ReminderOriginal = New Object
			m__Phone_ReminderOriginal = New Object
			m__ClientLastUpdatedOriginal = New Object
			m__ClientCreatedOriginal = New Object
			m__ClientPractitionerIDOriginal = New Object
			m__OccupationDetailsOriginal = New Object
			m__GenderOriginal = New Object
			m__ThirdPartyBillableGUIDOriginal = New Object
			m__ClientCustomText1Original = New Object
			m__ClientCustomText2Original = New Object
			m__ClientCustomCheck1Original = New Object
			m__ClientCustomCheck2Original = New Object
			m__ClientCustomCheck3Original = New Object
			m__ClientCustomCheck4Original = New Object
			m__ClientCustomCheck5Original = New Object
			m__ClientCustomDate1Original = New Object
			m__ClientCustomDate2Original = New Object
			m__MedicareReferenceNumberOriginal = New Object
			m__MedicareDetailsLastVerifiedDateOriginal = New Object
			m__RedFlagOriginal = New Object
			m__RedFlagNoteOriginal = New Object
			m__ClientEntryTypeIDOriginal = New Object
			m__OccupationGUIDOriginal = New Object
			m__HealthFundGUIDOriginal = New Object
			m__EthnicityGUIDOriginal = New Object
			m__BenefitTypeGUIDOriginal = New Object
			m__MaritalStatusGUIDOriginal = New Object
			m__ClientLastUpdatedByOriginal = New Object
			m__ClientCreatedByOriginal = New Object
			m__ClientTitleGUIDOriginal = New Object
			m__PreferredPaymentTypeGUIDOriginal = New Object
			' Cleared so that no modification is assumed before any row has been processed.
			IsModified = 0
			m_WhereString = ""
			' Uses the same defaults the two appointment lookups start from, so reading these
			' fields before a lookup gives MinValue and 0.
			X38Appoint = DateTime.MinValue
			Gx_cnt = 0
			' An already assigned Transaction is kept. Otherwise the value is read from the named
			' thread slot. GetNamedDataSlot creates the slot if it does not exist, and GetData
			' returns Nothing when the current thread has stored nothing there, so Transaction can
			' still be Nothing afterwards.
			If (Transaction Is Nothing) Then
				Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
			End If
		End Sub


	End Class


End Namespace
