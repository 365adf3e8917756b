' Declares the notifications this adapter can raise for client, medical condition, supplement,
' referral, email, phone, address, contact and medication rows, plus the argument classes that
' hand each listener the typed dataset row and its System.Data.StatementType. Every event has a
' private On raiser, so only the adapter's own code decides when listeners hear about a row.
' Initialize puts the adapter's counters, flags, string buffers and stored original column values
' into a known starting state. It then adopts a transaction from a named thread data slot if none
' is set yet. Cleanup disposes the default dataset the adapter holds.
Imports vellaLix.MPBF.SQLCE
Imports MPBF.Utils
Imports doDataSet = vellaLix.MPBF.ClientDetailsDataSet
Imports System.EventArgs
Imports System.ComponentModel
Imports System.Data.SqlTypes

Namespace MPBF.SQLCE

    Partial Public Class ClientDetailsDataAdapter
        Implements System.Data.IDataAdapter, IClientDetailsDataAdapter

#Region "Business Events and Routines"

        '**************************************************
        'ClientMedicalConditionsUpdating Event.
        '**************************************************
        Public Shadows Event ClientMedicalConditionsUpdating As ClientMedicalConditionsUpdateEventHandler

        ''' <summary>
        ''' Fires ClientMedicalConditionsUpdating with this adapter as sender.
        ''' ClientMedicalConditionsUpdatingEvent is the hidden delegate field Visual Basic creates
        ''' for the event, and it stays Nothing until a handler is attached with AddHandler or
        ''' Handles. The event above is declared Shadows, so it hides any same-named base member
        ''' rather than overriding it.
        ''' </summary>
        Private Sub OnClientMedicalConditionsUpdating(ByVal e As ClientMedicalConditionsEventArgs)
            ' did they assign an event?
            If Not ClientMedicalConditionsUpdatingEvent Is Nothing Then
                ' RaiseEvent calls each attached handler synchronously, in the order they were
                ' added, so an exception thrown by a handler comes back out through this method to
                ' its caller.
                RaiseEvent ClientMedicalConditionsUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'ClientSupplementsUpdating Event.
        '**************************************************
        Public Shadows Event ClientSupplementsUpdating As ClientSupplementsUpdateEventHandler

        ''' <summary>
        ''' Same pattern for supplement rows: the Nothing test on the backing field skips the raise
        ''' when nobody has subscribed.
        ''' </summary>
        Private Sub OnClientSupplementsUpdating(ByVal e As ClientSupplementsEventArgs)
            ' did they assign an event?
            If Not ClientSupplementsUpdatingEvent Is Nothing Then
                ' The single args instance is passed to every handler in turn, so a handler that
                ' reassigns e.Row changes what later handlers see.
                RaiseEvent ClientSupplementsUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'ClientSupplementsUpdated Event.
        '**************************************************
        Public Shadows Event ClientSupplementsUpdated As ClientSupplementsUpdateEventHandler

        ''' <summary>
        ''' Updated shares the delegate type and args class with Updating, so one handler method
        ''' with that signature can be attached to both events.
        ''' </summary>
        Private Sub OnClientSupplementsUpdated(ByVal e As ClientSupplementsEventArgs)
            ' did they assign an event?
            If Not ClientSupplementsUpdatedEvent Is Nothing Then
                ' Handlers run on the calling thread before this method returns.
                RaiseEvent ClientSupplementsUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'ReferralUpdating Event.
        '**************************************************
        Public Shadows Event ReferralUpdating As ReferralUpdateEventHandler

        ''' <summary>
        ''' Raiser for the referral Updating event; it takes a ReferralEventArgs built by the caller
        ''' with the referral row and its statement type.
        ''' </summary>
        Private Sub OnReferralUpdating(ByVal e As ReferralEventArgs)
            ' did they assign an event?
            If Not ReferralUpdatingEvent Is Nothing Then
                ' Sender is always Me, so a handler shared by several adapters can tell which
                ' adapter raised the event.
                RaiseEvent ReferralUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'ReferralUpdated Event.
        '**************************************************
        Public Shadows Event ReferralUpdated As ReferralUpdateEventHandler

        ''' <summary>
        ''' Referral counterpart to the Updating raiser, using the same ReferralUpdateEventHandler
        ''' signature.
        ''' </summary>
        Private Sub OnReferralUpdated(ByVal e As ReferralEventArgs)
            ' did they assign an event?
            If Not ReferralUpdatedEvent Is Nothing Then
                RaiseEvent ReferralUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'EmailUpdating Event.
        '**************************************************
        Public Shadows Event EmailUpdating As EmailUpdateEventHandler

        ''' <summary>
        ''' Raiser for email rows. It is private, so outside code can subscribe but cannot raise the
        ''' event itself.
        ''' </summary>
        Private Sub OnEmailUpdating(ByVal e As EmailEventArgs)
            ' did they assign an event?
            If Not EmailUpdatingEvent Is Nothing Then
                ' If no handler is attached, the If above skips this and nothing happens.
                RaiseEvent EmailUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'EmailUpdated Event.
        '**************************************************
        Public Shadows Event EmailUpdated As EmailUpdateEventHandler

        ''' <summary>
        ''' Email Updated raiser, paired with EmailUpdating above and taking the same EmailEventArgs
        ''' type.
        ''' </summary>
        Private Sub OnEmailUpdated(ByVal e As EmailEventArgs)
            ' did they assign an event?
            If Not EmailUpdatedEvent Is Nothing Then
                RaiseEvent EmailUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'PhoneUpdating Event.
        '**************************************************
        Public Shadows Event PhoneUpdating As PhoneUpdateEventHandler

        ''' <summary>
        ''' Phone row raiser. It follows the same check-then-raise shape as the others.
        ''' </summary>
        Private Sub OnPhoneUpdating(ByVal e As PhoneEventArgs)
            ' did they assign an event?
            If Not PhoneUpdatingEvent Is Nothing Then
                ' A handler that throws stops any handlers after it from running for this raise.
                RaiseEvent PhoneUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'PhoneUpdated Event.
        '**************************************************
        Public Shadows Event PhoneUpdated As PhoneUpdateEventHandler

        ''' <summary>
        ''' Phone Updated raiser, sharing PhoneUpdateEventHandler with PhoneUpdating.
        ''' </summary>
        Private Sub OnPhoneUpdated(ByVal e As PhoneEventArgs)
            ' did they assign an event?
            If Not PhoneUpdatedEvent Is Nothing Then
                RaiseEvent PhoneUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'AddressUpdating Event.
        '**************************************************
        Public Shadows Event AddressUpdating As AddressUpdateEventHandler

        ''' <summary>
        ''' Address row raiser; the args carry a doDataSet.AddressRow.
        ''' </summary>
        Private Sub OnAddressUpdating(ByVal e As AddressEventArgs)
            ' did they assign an event?
            If Not AddressUpdatingEvent Is Nothing Then
                RaiseEvent AddressUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'AddressUpdated Event.
        '**************************************************
        Public Shadows Event AddressUpdated As AddressUpdateEventHandler

        ''' <summary>
        ''' Address Updated raiser, pairing with AddressUpdating.
        ''' </summary>
        Private Sub OnAddressUpdated(ByVal e As AddressEventArgs)
            ' did they assign an event?
            If Not AddressUpdatedEvent Is Nothing Then
                RaiseEvent AddressUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'ContactsUpdating Event.
        '**************************************************
        Public Shadows Event ContactsUpdating As ContactsUpdateEventHandler

        ''' <summary>
        ''' Contacts row raiser; the args carry a doDataSet.ContactsRow.
        ''' </summary>
        Private Sub OnContactsUpdating(ByVal e As ContactsEventArgs)
            ' did they assign an event?
            If Not ContactsUpdatingEvent Is Nothing Then
                RaiseEvent ContactsUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'ContactsUpdated Event.
        '**************************************************
        Public Shadows Event ContactsUpdated As ContactsUpdateEventHandler

        ''' <summary>
        ''' Contacts Updated raiser, with the same signature as ContactsUpdating.
        ''' </summary>
        Private Sub OnContactsUpdated(ByVal e As ContactsEventArgs)
            ' did they assign an event?
            If Not ContactsUpdatedEvent Is Nothing Then
                RaiseEvent ContactsUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'ClientMedicationsUpdating Event.
        '**************************************************
        Public Shadows Event ClientMedicationsUpdating As ClientMedicationsUpdateEventHandler

        ''' <summary>
        ''' Medications row raiser; the args carry a doDataSet.ClientMedicationsRow.
        ''' </summary>
        Private Sub OnClientMedicationsUpdating(ByVal e As ClientMedicationsEventArgs)
            ' did they assign an event?
            If Not ClientMedicationsUpdatingEvent Is Nothing Then
                RaiseEvent ClientMedicationsUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'ClientMedicationsUpdated Event.
        '**************************************************
        Public Shadows Event ClientMedicationsUpdated As ClientMedicationsUpdateEventHandler

        ''' <summary>
        ''' Medications Updated raiser, pairing with ClientMedicationsUpdating.
        ''' </summary>
        Private Sub OnClientMedicationsUpdated(ByVal e As ClientMedicationsEventArgs)
            ' did they assign an event?
            If Not ClientMedicationsUpdatedEvent Is Nothing Then
                RaiseEvent ClientMedicationsUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'ClientUpdating Event.
        '**************************************************
        Public Shadows Event ClientUpdating As ClientUpdateEventHandler

        ''' <summary>
        ''' Raiser for the main client row; its args carry a doDataSet.ClientRow.
        ''' </summary>
        Private Sub OnClientUpdating(ByVal e As ClientEventArgs)
            ' did they assign an event?
            If Not ClientUpdatingEvent Is Nothing Then
                RaiseEvent ClientUpdating(Me, e)
            End If
        End Sub


        '**************************************************
        'ClientUpdated Event.
        '**************************************************
        Public Shadows Event ClientUpdated As ClientUpdateEventHandler

        ''' <summary>
        ''' Client Updated raiser. It shares ClientUpdateEventHandler and ClientEventArgs with
        ''' ClientUpdating.
        ''' </summary>
        Private Sub OnClientUpdated(ByVal e As ClientEventArgs)
            ' did they assign an event?
            If Not ClientUpdatedEvent Is Nothing Then
                RaiseEvent ClientUpdated(Me, e)
            End If
        End Sub


        '**************************************************
        'EventArgs Classes
        '**************************************************

        Public Class ClientMedicalConditionsEventArgs
            Inherits EventArgs

            ''' <summary>
            ''' Set only by the constructor and exposed read-only, so handlers can learn which
            ''' System.Data.StatementType the event concerns (Insert, Update, Delete and so on) but
            ''' cannot change it.
            ''' </summary>
            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.ClientMedicalConditionsRow

            ''' <summary>
            ''' Neither argument is validated. A Nothing row is stored as is, so a handler should
            ''' check Row before using it.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.ClientMedicalConditionsRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Writable, unlike StatementType, so a handler can put a different
            ''' ClientMedicalConditionsRow into these arguments.
            ''' </summary>
            Public Property Row() As doDataSet.ClientMedicalConditionsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.ClientMedicalConditionsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class ClientSupplementsEventArgs
            Inherits EventArgs

            ''' <summary>
            ''' Same fixed-at-construction statement type as the other args classes, here for
            ''' supplement rows.
            ''' </summary>
            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.ClientSupplementsRow

            ''' <summary>
            ''' Stores the supplied row and statement type with no checks; MyBase.New only runs the
            ''' EventArgs constructor.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.ClientSupplementsRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Read and write access to the supplement row carried by the event.
            ''' </summary>
            Public Property Row() As doDataSet.ClientSupplementsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.ClientSupplementsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class ReferralEventArgs
            Inherits EventArgs

            ''' <summary>
            ''' Statement type for a referral row event, fixed once constructed.
            ''' </summary>
            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.ReferralRow

            Public Sub New(ByVal row As doDataSet.ReferralRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' A handler may replace the referral row here; StatementType stays as constructed.
            ''' </summary>
            Public Property Row() As doDataSet.ReferralRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.ReferralRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class EmailEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.EmailRow

            ''' <summary>
            ''' Stores the email row and statement type exactly as given, including Nothing.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.EmailRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Gets or replaces the email row that handlers receive.
            ''' </summary>
            Public Property Row() As doDataSet.EmailRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.EmailRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class PhoneEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.PhoneRow

            ''' <summary>
            ''' Stores the phone row and statement type exactly as given.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.PhoneRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Gets or replaces the phone row carried by these arguments.
            ''' </summary>
            Public Property Row() As doDataSet.PhoneRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.PhoneRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class AddressEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.AddressRow

            ''' <summary>
            ''' Stores the address row and statement type; there is no default or fallback value.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.AddressRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Gets or replaces the address row carried by these arguments.
            ''' </summary>
            Public Property Row() As doDataSet.AddressRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.AddressRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class ContactsEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.ContactsRow

            ''' <summary>
            ''' Stores the contacts row and statement type exactly as given.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.ContactsRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Gets or replaces the contacts row carried by these arguments.
            ''' </summary>
            Public Property Row() As doDataSet.ContactsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.ContactsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class ClientMedicationsEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.ClientMedicationsRow

            ''' <summary>
            ''' Stores the medication row and statement type exactly as given.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.ClientMedicationsRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Gets or replaces the medication row carried by these arguments.
            ''' </summary>
            Public Property Row() As doDataSet.ClientMedicationsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.ClientMedicationsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class


        Public Class ClientEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As doDataSet.ClientRow

            ''' <summary>
            ''' Stores the client row and statement type exactly as given.
            ''' </summary>
            Public Sub New(ByVal row As doDataSet.ClientRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Gets or replaces the client row carried by these arguments.
            ''' </summary>
            Public Property Row() As doDataSet.ClientRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As doDataSet.ClientRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

#End Region

#Region "Functions"
        ''' <summary>
        ''' Protected, so a derived adapter can release the default dataset when it is done with it.
        ''' </summary>
        Protected Sub Cleanup()
            ' DataSet.Dispose releases the component resources of the dataset. dsDefault must
            ' already be assigned, or this line throws a NullReferenceException.
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the adapter's working state field by field, then makes sure a transaction is
        ''' attached if the current thread carries one. Callers should run it before any other
        ''' adapter work that reads these fields.
        ''' </summary>
        Private Sub Initialize()
            ' Takes the library's shared ResourceManager singleton instead of building a new one.
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Looks up resources under the base name Tables in the assembly that contains this
            ' adapter. Nothing is loaded here; a missing resource set only shows up as an
            ' exception when a string is first requested.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound11 = 0
            ' String buffers start as empty strings rather than Nothing, so members such as Length
            ' can be called on them without a null check.
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' Each original-value holder gets its own new Object. That value is not Nothing, and
            ' under Object.Equals it equals no other value, not even another holder.
            m__ClientGUIDOriginal = New Object
            m__MedicalConditionGUIDOriginal = New Object
            _Gxremove167 = False
            RcdFound22 = 0
            ' Original-value holders for the supplement columns, reset the same way.
            m__SupplementQtyOriginal = New Object
            m__SupplementGUIDOriginal = New Object
            _Gxremove163 = False
            RcdFound24 = 0
            ' Original-value holders for the referral columns, from details and dates through to
            ' referrer and reason.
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
            RcdFound60 = 0
            ' Original-value holders for the email columns.
            m__PrimaryEmailOriginal = New Object
            m__EmailAddressOriginal = New Object
            _Gxremove144 = False
            RcdFound32 = 0
            ' Original-value holders for the phone columns.
            m__PrimaryPhoneOriginal = New Object
            m__PhoneNoOriginal = New Object
            m__PhoneExtensionOriginal = New Object
            m__PhoneNotesOriginal = New Object
            m__PhoneTypeGUIDOriginal = New Object
            _Gxremove137 = False
            RcdFound54 = 0
            ' Original-value holders for the address columns.
            m__AddressLine1Original = New Object
            m__AddressLine2Original = New Object
            m__AddressTypeGUIDOriginal = New Object
            m__PostcodeGUIDOriginal = New Object
            _Gxremove130 = False
            RcdFound3 = 0
            ' Original-value holders for the contact columns.
            m__ContactDateOriginal = New Object
            m__ContactTimeOriginal = New Object
            m__MessageDetailOriginal = New Object
            m__ContactTypeIDOriginal = New Object
            m__LetterIDOriginal = New Object
            _Gxremove123 = False
            RcdFound26 = 0
            ' Original-value holders for the medication columns.
            m__MedicationNotesOriginal = New Object
            m__MedicationGUIDOriginal = New Object
            _Gxremove119 = False
            RcdFound23 = 0
            ' Original-value holders for the main client row columns, which make up the longest
            ' block here.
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
            IsModified = 0
            ' The where-clause text starts empty, not Nothing, like scmdbuf above.
            m_WhereString = ""
            X38Appoint = Nothing
            Gx_cnt = 0
            ' Only fills Transaction when none is set, so a transaction the caller assigned before
            ' Initialize runs is kept.
            If Me.Transaction Is Nothing Then
                ' GetNamedDataSlot creates the named slot if it does not exist yet, and GetData
                ' returns Nothing when this thread has stored nothing there, which leaves
                ' Transaction as Nothing. If the slot holds an object that is not an
                ' IDbTransaction, CType throws InvalidCastException.
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub
#End Region
    End Class
End Namespace
