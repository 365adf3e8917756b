' Resets the working state of a client data adapter and declares the types that go with it: an
' event-args class and a delegate for row notifications, and a set of serializable exception
' types. Initialize gives start values to two resource managers, counters, strings, a date and
' forty-five "Original" holders. It then takes a transaction from thread-local data if the adapter
' has none yet. None of the exceptions adds members of its own; each passes its message, inner
' exception or serialization data straight to a Deklarit base, so callers can catch either the
' specific type or the Deklarit category it belongs to.
Imports System.Reflection
Imports System.Resources
Imports System.Threading
Imports Deklarit
Imports Deklarit.Utils
Imports vellaLix.IBusinessObjectsDAL
Imports System.Data
Imports System.Data.SqlClient
Imports DeklaritLibrary
Imports DeklaritLibrary.TimeRecorder

Namespace MPBF.SQL
    Partial Public Class ClientDataAdapter
        Implements System.Data.IDataAdapter,
                   IClientDataAdapter

#Region "Designer Generated Code"

        ''' <summary>
        ''' These are per-instance flags and counters. Initialize sets them back to their start
        ''' values, so a reused adapter carries nothing over from earlier work past that call.
        ''' </summary>
        ''' <summary>
        ''' Kept apart from resourceManager: this one reads the "Tables" resources of this assembly,
        ''' while the other comes from Deklarit.Utils.
        ''' </summary>
        ''' <summary>
        ''' Original values are typed as Object so one field can hold whatever the column yields,
        ''' whether a string, date, GUID, number or DBNull. Any code reading them has to cast.
        ''' </summary>

        Private Sub Initialize()
            ' Reads the Instance property of Deklarit.Utils.ResourceManager instead of
            ' constructing a manager, so this field refers to whatever object that property
            ' returns.
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' The base name "Tables" is looked up in the assembly that contains this code, located
            ' through Assembly.GetExecutingAssembly. A new manager is built on every Initialize
            ' call. A missing resource surfaces as a MissingManifestResourceException only when a
            ' string is fetched, not at construction.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
            ' RcdFound11 and recordCount restart at zero, scmdbuf at an empty string rather than
            ' Nothing, and _Gxremove at False, so instance members such as Length can be called on
            ' scmdbuf without a null reference.
            RcdFound11 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' Each holder gets its own new Object, which is neither DBNull.Value nor Nothing. An
            ' untouched holder therefore tests False with both IsDBNull and Is Nothing. Because
            ' each of the forty-five assignments below creates a separate instance, no two holders
            ' share a reference.
            m__AppointmentQtyOnLoadOriginal = New Object
            m__MailingListOriginal = New Object
            m__DeceasedOriginal = New Object
            m__PrivacyFormSignedOriginal = New Object
            m__FirstNameOriginal = New Object
            m__LastNameOriginal = New Object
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
            m__FriendlyClientIDOriginal = New Object
            m__PreferredNameOriginal = New Object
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

            ' _Condition is cleared with False, while IsModified is set with the number 0.
            _Condition = False
            IsModified = 0
            ' An empty m_WhereString discards any filter text left from earlier work on this
            ' instance.
            m_WhereString = ""
            ' X38Appoint starts at DateTime.MinValue, the same value a Date takes in Visual Basic
            ' when assigned Nothing.
            X38Appoint = DateTime.MinValue
            ' Gx_cnt restarts from zero, like RcdFound11 and recordCount above.
            Gx_cnt = 0
            ' The check keeps a transaction that was already set on the adapter; only an empty
            ' Transaction is filled from the thread.
            If Transaction Is Nothing Then
                ' Thread.GetNamedDataSlot finds the slot named by
                ' DeklaritTransaction.TransactionSlotName, creating it if no slot of that name
                ' exists. Thread.GetData then reads the value stored in that slot for the current
                ' thread only. A transaction stored on another thread is not seen, and if nothing
                ' was stored the result is Nothing and Transaction stays empty.
                Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Carries a client row and the kind of statement to handlers of ClientUpdateEventHandler.
        ''' The statement type is fixed when the object is built, while the row can be replaced
        ''' afterwards through Row.
        ''' </summary>
        Public Class ClientEventArgs : Inherits EventArgs
            ''' <summary>
            ''' Both arguments are stored as given, without checks, so a Nothing row or any
            ''' StatementType value, including Select and Batch, is accepted.
            ''' </summary>
            Sub New(ByVal row As ClientDataSet.ClientRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub
            ''' <summary>
            ''' Set only by the constructor; because there is no setter, a handler cannot change
            ''' which kind of statement the event reports.
            ''' </summary>
            Private m_statementType As System.Data.StatementType
            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property


            Private m_dataRow As ClientDataSet.ClientRow
            ''' <summary>
            ''' Unlike StatementType, this property has a setter, so a handler can replace the row
            ''' object the arguments carry. The setter stores the new reference as given, without
            ''' checks or copying.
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

        ''' <summary>
        ''' Signals a client lookup that found no record. Because it derives from
        ''' Deklarit.DataNotFoundException, a Catch on that base handles it together with any other
        ''' not-found error.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ClientNotFoundException : Inherits Deklarit.DataNotFoundException

            ''' <summary>
            ''' The four constructors follow the usual exception pattern, and each only forwards to
            ''' the matching base constructor; nothing is stored at this level.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            ''' <summary>
            ''' The formatter calls this protected constructor when it rebuilds a serialized
            ''' instance. Together with the Serializable attribute, it lets the exception be
            ''' serialized and restored; without it, deserialization would fail.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' First of nine named foreign-key exceptions that, like the general one further down,
        ''' derive from Deklarit.ForeignKeyNotFoundException. A single Catch on that base handles
        ''' all ten, while the named types let a caller tell them apart by type alone.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class OccupationsForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            ''' <summary>
            ''' With only a message given, InnerException stays Nothing.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Its body matches the occupations exception exactly; only the type name differs, so a
        ''' Catch clause distinguishes the two by type and nothing else.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class HealthFundForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Message and inner exception pass unchanged to the base, so Message and InnerException
        ''' read back exactly what the thrower supplied.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class TitlesForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Like its siblings, it adds no fields, so serializing it keeps nothing beyond what the
        ''' base class serializes.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class PaymentTypesForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' It is public, so code outside the adapter can name it in a Catch clause. Because it is
        ''' nested, outside code writes it as ClientDataAdapter.UsersForeignKeyNotFoundException.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class UsersForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class BenefitTypeForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class ClientEntryTypeForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class EthnicityForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class MaritalStatusForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Inside this class, the bare name ForeignKeyNotFoundException now refers to this nested
        ''' type, so the base must be written with the Deklarit prefix, as it is here. Without the
        ''' prefix, the class would name itself as its own base, which the compiler rejects.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            ''' <summary>
            ''' The parameterless constructor leaves the message to the base class default.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Derives from Deklarit.DataLockedException, so a Catch on that base handles it together
        ''' with any other locked-data error.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ClientDataLockedException : Inherits Deklarit.DataLockedException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Derives from Deklarit.DataChangedException. The type itself is the signal, since it
        ''' carries no detail beyond the message and inner exception.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ClientDataChangedException : Inherits Deklarit.DataChangedException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Derives from Deklarit.DuplicateKeyException, so a handler written for that base also
        ''' handles this type.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ClientDuplicateKeyException : Inherits Deklarit.DuplicateKeyException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' First of twelve exceptions, through AddressInvalidDeleteException below, that derive
        ''' from Deklarit.InvalidDeleteException. Their bodies are identical, so a Catch on the base
        ''' handles any of them and only the type name tells them apart.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ReferralInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class PhoneInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class GeneralLedgerInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class EmailInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class ContactsInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class ClientSupplementsInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class ClientMedicationsInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class ClientMedicalConditionsInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' The message-and-inner constructor keeps the causing exception as InnerException, so the
        ''' cause's own stack trace stays reachable from the one that is caught.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class ClientHistoryInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class AppointmentsInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <global.System.Serializable()> _
        Public Class AppointmentAlterationsInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Last of the invalid-delete types. Like the others, its serialization constructor is
        ''' Protected, so only the class itself, a derived class or the formatter through reflection
        ''' can call it.
        ''' </summary>
        <global.System.Serializable()> _
        Public Class AddressInvalidDeleteException : Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' The handler shape follows the sender-plus-arguments pattern of EventHandler, but with
        ''' ClientEventArgs as the second parameter, so a handler reads Row and StatementType
        ''' without a cast. The sender arrives typed as Object and must be cast before use.
        ''' </summary>
        Public Delegate Sub ClientUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDataAdapter.ClientEventArgs)
    End Class
End Namespace
