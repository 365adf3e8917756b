' Declares, inside the partial ClientDetailsDataAdapter class, the typed exceptions and
' event-handler delegates that the adapter makes public. Each of the thirty-six exception classes
' is a serializable subclass of one of five Deklarit categories: data not found, foreign key not
' found, duplicate key, user exception and invalid delete. None of them adds state; each has only
' four constructors that pass their arguments to the base. Because every class derives from a
' category base, a caller can catch one exact type or a whole category through its Deklarit base.
' The nine delegates share the (sender, e) shape and differ only in the nested event-args type
' they carry.
#Region " Imports "
Imports Deklarit
Imports DeklaritLibrary
Imports System.Data.SqlServerCe
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports vellaLix.MPBF.Components.Messaging

#End Region

Namespace MPBF.SQLCE

Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter, IClientDetailsDataAdapter

#Region "  Exceptions  "
    ''' <summary>
    ''' Distinct subtype of Deklarit.DataNotFoundException with no members beyond constructors, so a
    ''' handler can catch it alone while a broader catch on the Deklarit base still receives it.
    ''' &lt;Serializable()&gt; together with the protected constructor below lets an instance be
    ''' serialized and rebuilt.
    ''' </summary>
    <Serializable()> _
    Public Class ClientNotFoundException
        Inherits Deklarit.DataNotFoundException

        ''' <summary>
        ''' The empty body still runs the base class's parameterless constructor, because Visual
        ''' Basic inserts an implicit MyBase.New() call when none is written, so whatever default
        ''' message the base supplies is kept.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The message goes to the base unchanged and nothing here checks it, so Nothing or an
        ''' empty string reaches the base exactly as given.
        ''' </summary>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Hands both arguments to the base so the failure that caused this one can travel with it
        ''' as the inner exception, keeping its own message and stack trace for logging.
        ''' </summary>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Deserialization constructor: the serialization runtime calls it by reflection to rebuild
        ''' the exception, and forwarding info and context lets the base restore the fields it
        ''' saved. It is Protected because only the runtime and subclasses need it. Without it,
        ''' deserializing this type throws a SerializationException.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' First of the foreign-key types. It derives from Deklarit.ForeignKeyNotFoundException, so one
    ''' catch on that base handles it and every sibling below that shares that base, while its own
    ''' type still tells them apart.
    ''' </summary>
    <Serializable()> _
    Public Class MedicalConditionsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' This nested class shares its simple name with its base. Inside ClientDetailsDataAdapter an
    ''' unqualified ForeignKeyNotFoundException therefore binds to this nested type rather than the
    ''' imported Deklarit one. The Inherits clause, and any code here that means the library type,
    ''' must keep the Deklarit qualifier.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type deriving from Deklarit.DuplicateKeyException, with the same four
    ''' pass-through constructors and no extra state. A catch on that base covers every
    ''' duplicate-key class in this file.
    ''' </summary>
    <Serializable()> _
    Public Class ClientMedicalConditionsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Foreign-key type with the same shape as the ones above. Nothing about the missing key is
    ''' stored on the object, so any detail must travel in the message text.
    ''' </summary>
    <Serializable()> _
    Public Class SupplementsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type. It holds only what the base stores, such as the message and inner
    ''' exception, so the clashing key values must be written into the message if a handler needs
    ''' them.
    ''' </summary>
    <Serializable()> _
    Public Class ClientSupplementsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Foreign-key type built on the same constructor pattern as its siblings. A change to that
    ''' pattern keeps catch and serialization behaviour uniform only if it is made across all of
    ''' these classes together.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralReasonForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. A Catch for Deklarit.ForeignKeyNotFoundException also receives it, so a
    ''' Catch for this specific type must come before the base Catch, or the base clause takes the
    ''' exception first.
    ''' </summary>
    <Serializable()> _
    Public Class ReferrersForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. No constructor adds logic, so the message a user sees is exactly the one
    ''' passed where the exception is thrown.
    ''' </summary>
    <Serializable()> _
    Public Class InsuranceTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type deriving from Deklarit.DuplicateKeyException. Only its type separates it
    ''' from the other duplicate-key classes, so a handler must test the type, not the message, to
    ''' tell which one occurred.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Unlike its neighbours, this class derives from Deklarit.UserException rather than a key or
    ''' delete category. A Catch on DuplicateKeyException, ForeignKeyNotFoundException or
    ''' InvalidDeleteException never receives it.
    ''' </summary>
    <Serializable()> _
    Public Class EmailAddressInvalidValue
        Inherits Deklarit.UserException

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The text passes through untouched, like every other message constructor in this file.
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
    ''' Kept separate from EmailAddressInvalidValue: that class is a UserException and this one a
    ''' DuplicateKeyException, so the two need different Catch clauses or a common ancestor.
    ''' </summary>
    <Serializable()> _
    Public Class EmailDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Foreign-key type; the four constructors match the first class exactly and only the name
    ''' differs.
    ''' </summary>
    <Serializable()> _
    Public Class PhoneTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type; the serialization support is the same as the classes above, so it can be
    ''' rebuilt from a serialized stream.
    ''' </summary>
    <Serializable()> _
    Public Class PhoneDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Foreign-key type. Catching the Deklarit base also catches this one.
    ''' </summary>
    <Serializable()> _
    Public Class PostcodeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. Its type alone distinguishes it from the
    ''' PostcodeForeignKeyNotFoundException declared just above.
    ''' </summary>
    <Serializable()> _
    Public Class AddressTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type. Catching Deklarit.DuplicateKeyException also catches this one.
    ''' </summary>
    <Serializable()> _
    Public Class AddressDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Foreign-key type with the standard four constructors and no added fields.
    ''' </summary>
    <Serializable()> _
    Public Class ContactTypesForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. It is handled the same way as the other ForeignKeyNotFoundException
    ''' subclasses when a caller catches the base.
    ''' </summary>
    <Serializable()> _
    Public Class LettersForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type. The parameterless constructor leaves the message to the base default, so
    ''' a thrower wanting detail should use the message overload.
    ''' </summary>
    <Serializable()> _
    Public Class ContactsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Foreign-key type. A handler can catch it alone or as part of the Deklarit foreign-key
    ''' category.
    ''' </summary>
    <Serializable()> _
    Public Class MedicationsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type. The serialization constructor below is needed so the type survives a
    ''' serialize and deserialize round trip.
    ''' </summary>
    <Serializable()> _
    Public Class ClientMedicationsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Forwards the saved state to the base; the class declares no fields of its own, so it has
        ''' nothing extra to restore.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Foreign-key type. It adds nothing beyond the base except its distinct type.
    ''' </summary>
    <Serializable()> _
    Public Class TitlesForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. Like the others, it is public and nested, so outside code names it through
    ''' ClientDetailsDataAdapter.
    ''' </summary>
    <Serializable()> _
    Public Class OccupationsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. A Catch for the base receives it unless a more specific Catch for this
    ''' type appears earlier.
    ''' </summary>
    <Serializable()> _
    Public Class HealthFundForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type with the shared pass-through constructors.
    ''' </summary>
    <Serializable()> _
    Public Class PaymentTypesForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. No constructor checks its arguments, so the caller controls the message
    ''' and the inner exception entirely.
    ''' </summary>
    <Serializable()> _
    Public Class UsersForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. It is caught by its own name or by Deklarit.ForeignKeyNotFoundException.
    ''' </summary>
    <Serializable()> _
    Public Class BenefitTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. Apart from its name it is identical to its neighbours.
    ''' </summary>
    <Serializable()> _
    Public Class ClientEntryTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Foreign-key type. Because these classes add no state, they are distinguished only by type,
    ''' never by content.
    ''' </summary>
    <Serializable()> _
    Public Class EthnicityForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Last of the foreign-key types. Any handler that catches the Deklarit base covers it together
    ''' with every earlier foreign-key class here.
    ''' </summary>
    <Serializable()> _
    Public Class MaritalStatusForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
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
    ''' Duplicate-key type. It joins the other DuplicateKeyException subclasses above, so a base
    ''' catch receives all of them.
    ''' </summary>
    <Serializable()> _
    Public Class ClientDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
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
    ''' Delete-category type. It derives from Deklarit.InvalidDeleteException, the fifth base used
    ''' in this file, so a Catch on that base covers this class and the three after it but none of
    ''' the key-related types.
    ''' </summary>
    <Serializable()> _
    Public Class GeneralLedgerInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Same deserialization constructor as the other classes; removing it would stop this type
        ''' from being rebuilt after serialization.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Invalid-delete type. A specific Catch here must precede any Catch on
    ''' Deklarit.InvalidDeleteException.
    ''' </summary>
    <Serializable()> _
    Public Class ClientHistoryInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        Public Sub New()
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
    ''' Invalid-delete type with the standard four constructors and no added members.
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        Public Sub New()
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
    ''' Last exception class; like the other invalid-delete types, it is caught by its own name or
    ''' by the Deklarit.InvalidDeleteException base.
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentAlterationsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        Public Sub New()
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

#Region "  Events  "
    ''' <summary>
    ''' The nine delegates below all use the (sender As Object, e) shape of .NET events, and each
    ''' fixes e to one nested event-args type, so a handler receives that type without casting.
    ''' </summary>
    Public Delegate Sub AddressUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.AddressEventArgs)
    Public Delegate Sub ClientMedicalConditionsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.ClientMedicalConditionsEventArgs)
    Public Delegate Sub ClientMedicationsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.ClientMedicationsEventArgs)
    Public Delegate Sub ClientSupplementsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.ClientSupplementsEventArgs)
    ''' <summary>
    ''' The sender arrives typed as Object, so a handler that needs adapter members has to cast it
    ''' first.
    ''' </summary>
    Public Delegate Sub ClientUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.ClientEventArgs)
    Public Delegate Sub ContactsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.ContactsEventArgs)
    Public Delegate Sub EmailUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.EmailEventArgs)
    Public Delegate Sub PhoneUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.PhoneEventArgs)
    ''' <summary>
    ''' Last delegate; it follows the same pattern as the others, pairing an Object sender with the
    ''' nested ReferralEventArgs.
    ''' </summary>
    Public Delegate Sub ReferralUpdateEventHandler(ByVal sender As Object, ByVal e As ClientDetailsDataAdapter.ReferralEventArgs)

#End Region

End Class


End Namespace
