' Prepares the Client data adapter for work and defines the types it raises and hands to
' listeners. Initialize resets counters, flags, the command buffer, the where string and 45
' original-value holders to starting values. When no transaction was set, it then takes one from a
' named thread data slot. ClientEventArgs and the ClientUpdateEventHandler delegate carry a
' ClientRow and its StatementType to event handlers. The nested exception classes add no members
' of their own. Each one only forwards four constructors to a Deklarit base for not-found rows,
' missing foreign keys, duplicate keys or blocked deletes, so the class name alone tells callers
' which case occurred.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Threading
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.Enterprise
Imports Deklarit.EnterpriseLibrary
Imports Deklarit.EnterpriseLibrary.Security.MasterDetail
Imports vellaLix.MPCustom.ClientDataHandler

Imports System.ComponentModel
Imports Deklarit.EnterpriseLibrary.Security
Imports Deklarit.Enterprise.Security
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

    Partial Public Class ClientDataAdapter
        Implements IDataAdapter, IClientDataAdapter

#Region "Declarations"

#End Region

#Region "Helpers"

#Region "Initialization"

        ''' <summary>
        ''' Overwrites every per-operation field unconditionally, so running it while an operation
        ''' is under way discards that operation's counters, flags and original values. Transaction
        ''' is the only field left untouched, and only when it already holds a value.
        ''' </summary>
        Private Sub Initialize()

            ' Taken from the Deklarit singleton on each call, so any other manager assigned to
            ' this field earlier is replaced here.
            Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Binds to the resource set named Tables embedded in this assembly. ResourceManager
            ' looks resources up lazily, so a missing Tables resource surfaces only when a string
            ' is first requested, not at this line.
            Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            ' The found-record value, command text buffer and row count restart at zero or empty,
            ' so nothing from a previous run carries into the next operation.
            Me.RcdFound11 = 0
            Me.scmdbuf = ""
            Me.recordCount = 0

            Me._Gxremove = False

            ' Each of the 45 holders from here down gets its own new Object instead of Nothing.
            ' Equals on a plain Object is reference equality, so none of these holders matches a
            ' value read from a row until code replaces it. A holder added to the class needs its
            ' own reset in this list, or it keeps the previous run's value.
            Me.m__AppointmentQtyOnLoadOriginal = New Object
            Me.m__MailingListOriginal = New Object
            Me.m__DeceasedOriginal = New Object
            Me.m__PrivacyFormSignedOriginal = New Object
            Me.m__FirstNameOriginal = New Object
            Me.m__LastNameOriginal = New Object
            Me.m__DateOfBirthOriginal = New Object
            Me.m__NotesOriginal = New Object
            Me.m__HealthFundMemberIDOriginal = New Object
            Me.m__MedicareNoOriginal = New Object
            Me.m__MedicareExpiryOriginal = New Object
            Me.m__SMS_ReminderOriginal = New Object
            Me.m__Email_ReminderOriginal = New Object
            Me.m__Phone_ReminderOriginal = New Object
            Me.m__ClientLastUpdatedOriginal = New Object
            Me.m__ClientCreatedOriginal = New Object
            Me.m__ClientPractitionerIDOriginal = New Object
            Me.m__OccupationDetailsOriginal = New Object
            Me.m__GenderOriginal = New Object
            Me.m__ThirdPartyBillableGUIDOriginal = New Object
            Me.m__ClientCustomText1Original = New Object
            Me.m__ClientCustomText2Original = New Object
            Me.m__ClientCustomCheck1Original = New Object
            Me.m__ClientCustomCheck2Original = New Object
            Me.m__ClientCustomCheck3Original = New Object
            Me.m__ClientCustomCheck4Original = New Object
            Me.m__ClientCustomCheck5Original = New Object
            Me.m__ClientCustomDate1Original = New Object
            Me.m__ClientCustomDate2Original = New Object
            Me.m__MedicareReferenceNumberOriginal = New Object
            Me.m__MedicareDetailsLastVerifiedDateOriginal = New Object
            Me.m__FriendlyClientIDOriginal = New Object
            Me.m__PreferredNameOriginal = New Object
            Me.m__RedFlagOriginal = New Object
            Me.m__RedFlagNoteOriginal = New Object
            Me.m__ClientEntryTypeIDOriginal = New Object
            Me.m__OccupationGUIDOriginal = New Object
            Me.m__HealthFundGUIDOriginal = New Object
            Me.m__EthnicityGUIDOriginal = New Object
            Me.m__BenefitTypeGUIDOriginal = New Object
            Me.m__MaritalStatusGUIDOriginal = New Object
            Me.m__ClientLastUpdatedByOriginal = New Object
            Me.m__ClientCreatedByOriginal = New Object
            Me.m__ClientTitleGUIDOriginal = New Object
            Me.m__PreferredPaymentTypeGUIDOriginal = New Object

            ' The modified flag, where clause, the X38Appoint reference and Gx_cnt go back to
            ' their empty values alongside the holders above.
            Me.IsModified = 0
            Me.m_WhereString = ""
            Me.X38Appoint = Nothing
            Me.Gx_cnt = 0

            ' A transaction assigned before Initialize runs is kept, and only a Nothing one is
            ' looked up. Thread data slots are per thread, so the lookup finds a transaction only
            ' if the calling thread stored it under DeklaritTransaction.TransactionSlotName.
            ' GetNamedDataSlot creates the slot when it is absent, and an empty slot yields
            ' Nothing, which leaves Transaction Nothing. A slot holding anything other than an
            ' IDbTransaction makes CType throw InvalidCastException.
            If Me.Transaction Is Nothing Then
                'Retrieving the transaction from the thread.  This is needed because the component may be called via an Enterprise Services partner
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#End Region

#Region "Event Args"

        ''' <summary>
        ''' Event data for the ClientUpdateEventHandler delegate: the ClientRow being processed plus
        ''' the System.Data.StatementType, such as Insert, Update or Delete, applied to it.
        ''' </summary>
        Public Class ClientEventArgs
            Inherits System.EventArgs


            ''' <summary>
            ''' Fixed at construction and has no setter, so handlers cannot change which statement
            ''' type is reported.
            ''' </summary>
            Private m_statementType As System.Data.StatementType
            ''' <summary>
            ''' Backs Row and, unlike the statement type, can be replaced after construction.
            ''' </summary>
            Private m_dataRow As ClientDataSet.ClientRow

            ''' <summary>
            ''' Stores both arguments as given with no checks, so a Nothing row is accepted and
            ''' later reads back as a Nothing Row.
            ''' </summary>
            Public Sub New(ByVal row As ClientDataSet.ClientRow, ByVal statementType As System.Data.StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            ''' <summary>
            ''' Read-only view of the value passed to the constructor.
            ''' </summary>
            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Writable, so a handler can swap in another ClientRow. Any code that reads Row from
            ''' the same args instance afterwards sees the replacement.
            ''' </summary>
            Public Property Row() As ClientDataSet.ClientRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ClientDataSet.ClientRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        '/// <summary>
        '/// Represents the method that handles the <see cref="Client">Client</see> event.
        '///</summary>
        Public Delegate Sub ClientUpdateEventHandler(ByVal sender As Object, ByVal e As ClientEventArgs)

#End Region

#Region "Exceptions"

#Region "Data Exceptions"

        ''' <summary>
        '''  The exception that is thrown when the data row that is operated upon could not be found in the database.
        '''</summary>

        <System.Serializable()> Public Class ClientNotFoundException
            Inherits Deklarit.DataNotFoundException

            ''' <summary>
            ''' Parameterless form that leaves the message to the Deklarit.DataNotFoundException
            ''' base constructor.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Passes the caller's text straight to the base.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Keeps the underlying exception as InnerException, so the original failure stays
            ''' available to whoever catches this one.
            ''' </summary>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            ''' <summary>
            ''' Deserialization constructor that a Serializable exception needs to be rebuilt from a
            ''' serialized stream. The class has no fields of its own, so the base restores all
            ''' state from info.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

#End Region

#Region "Foreign Key Exceptions"

        ''' <summary>
        ''' Distinguishes the Occupations case of a missing foreign key. It inherits
        ''' Deklarit.ForeignKeyNotFoundException, so a handler for that base type also catches it,
        ''' and it adds nothing beyond four pass-through constructors.
        ''' </summary>
        <Serializable()> Public Class OccupationsForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' Same shape as the Occupations exception and differs only in name, so a catch block must
        ''' name this exact type to single out the HealthFund case.
        ''' </summary>
        <Serializable()> Public Class HealthFundForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' Titles variant whose constructors mirror the others, so the message and inner exception
        ''' reach the base unchanged.
        ''' </summary>
        <Serializable()> Public Class TitlesForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' PaymentTypes variant. Being Serializable with the protected info/context constructor
        ''' lets it be restored after serialization like its siblings.
        ''' </summary>
        <Serializable()> Public Class PaymentTypesForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' Users variant that carries no extra data, so telling it apart from the other foreign key
        ''' cases means testing for this exact type.
        ''' </summary>
        <Serializable()> Public Class UsersForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' BenefitType variant with the same four forwarding constructors as every other foreign
        ''' key exception here.
        ''' </summary>
        <Serializable()> Public Class BenefitTypeForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' ClientEntryType variant, caught by any handler for Deklarit.ForeignKeyNotFoundException.
        ''' </summary>
        <Serializable()> Public Class ClientEntryTypeForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' Ethnicity variant, identical in structure to its siblings apart from the name.
        ''' </summary>
        <Serializable()> Public Class EthnicityForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' MaritalStatus variant, again only forwarding its constructors to the Deklarit base.
        ''' </summary>
        <Serializable()> Public Class MaritalStatusForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' Shares its name with its base, so the base is written with the Deklarit prefix. Inside
        ''' ClientDataAdapter, an unqualified ForeignKeyNotFoundException means this nested class,
        ''' not the Deklarit one.
        ''' </summary>
        <Serializable()> Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

#End Region

#Region "Duplicate Key Exceptions"

        ''' <summary>
        ''' Duplicate-key counterpart derived from Deklarit.DuplicateKeyException, so general
        ''' duplicate-key handlers still catch it.
        ''' </summary>
        <Serializable()> Public Class ClientDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

#End Region

#Region "Delete Exceptions"

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class ReferralInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            ''' <summary>
            ''' Like each delete exception that follows, this class holds no data. A catch on
            ''' Deklarit.InvalidDeleteException catches all of them, so only the concrete type tells
            ''' a handler that Referral rows were involved.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class PhoneInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            ''' <summary>
            ''' Parameterless constructor of the Phone variant, leaving any default message to the
            ''' base.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class GeneralLedgerInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Passes the caller's message unchanged to Deklarit.InvalidDeleteException.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class EmailInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Keeps the triggering exception as InnerException, so the underlying failure stays
            ''' visible.
            ''' </summary>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class ContactsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            ''' <summary>
            ''' Lets the runtime rebuild a serialized Contacts exception, with all state held in the
            ''' base.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class ClientSupplementsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            ''' <summary>
            ''' ClientSupplements variant whose constructors are identical to its siblings'.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class ClientMedicationsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Message-only constructor of the ClientMedications variant, forwarded as is.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class ClientMedicalConditionsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Wraps an inner exception for the ClientMedicalConditions case without changing it.
            ''' </summary>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class ClientHistoryInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            ''' <summary>
            ''' ClientHistory variant, parameterless, with the message left to the base.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class AppointmentsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            ''' <summary>
            ''' Appointments variant, caught by the same InvalidDeleteException handlers as the
            ''' rest.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class AppointmentAlterationsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Message constructor of the AppointmentAlterations variant, passed straight through.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        '''  The exception that is thrown when the data row that is deleted has dependent rows.
        '''</summary>

        <System.Serializable()> Public Class AddressInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub


            ''' <summary>
            ''' Deserialization constructor for the Address variant, which the runtime calls when
            ''' restoring a serialized instance.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

#End Region

#End Region

#End Region

    End Class

End Namespace
