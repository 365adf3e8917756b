' Declares the exception types and event delegates nested in ClientDetailsDataAdapter. Each
' exception here is a thin subclass of a DeKlarit base type (DataChangedException,
' DataLockedException, DuplicateKeyException, ForeignKeyNotFoundException, DataNotFoundException,
' UserException or InvalidDeleteException), and its constructors only forward their arguments to
' that base. A caller can therefore catch one specific type or a whole base category. Each type is
' marked Serializable and keeps the protected SerializationInfo constructor, so an instance can be
' rebuilt after it crosses a serialization boundary. The delegates fix the signatures of the
' Updating and Updated events in the other part of this class, which raises each event with Me as
' sender and an args object holding the row and its StatementType.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Runtime.Serialization

Imports Deklarit
Imports DeKlarit.Business
Imports DeKlarit.Security
Imports DeKlarit.Core
Imports DeKlarit.Collections

Imports vellaLix.MPBF

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

#End Region

Namespace MPBF.SQL


    Partial Public Class ClientDetailsDataAdapter
        Implements System.Data.IDataAdapter, vellaLix.MPBF.IClientDetailsDataAdapter

#Region " DeKlarit Related Code "

#Region "ClientDataChangedException"

        <Serializable()> _
        Partial Public Class ClientDataChangedException
            Inherits DataChangedException

            ''' <summary>
            ''' Deserialization calls this constructor by reflection. Without it, a serialized
            ''' instance, such as one crossing an application domain, cannot be rebuilt. The stored
            ''' state goes to the base so its fields are restored too.
            ''' </summary>
            Public Sub New(ByVal message As String)
                ' The message is required. This type declares no parameterless constructor, so New
                ' ClientDataChangedException() does not compile, and every instance carries
                ' caller-supplied text that the base exposes as Message.
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Protected keeps this constructor out of ordinary use. Code outside the type and its
            ''' subclasses can only build an instance through the message form above.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

        ''' <summary>
        ''' SerializableAttribute is not inherited, so each exception type must carry it itself
        ''' whatever its base declares. A type without it fails at run time when an instance is
        ''' serialized.
        ''' </summary>
        <Serializable()> _
        Public Class ClientDataLockedException
            Inherits DataLockedException

            ''' <summary>
            ''' Like ClientDataChangedException, this type has only the message and serialization
            ''' constructors, so a throw site must always pass a message.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Passing info and context straight to the base restores the base's stored state, such
            ''' as the message. This type adds no fields of its own that would need restoring.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Derives from Deklarit.DuplicateKeyException, so a Catch for that base also catches this
        ''' type. Catch clauses run in order, so a base Catch placed before a Catch for this type
        ''' hides it.
        ''' </summary>
        <Serializable()> _
        Public Class AddressDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException
    
            ''' <summary>
            ''' With no explicit MyBase call, Visual Basic inserts a call to the base's
            ''' parameterless constructor. Message is then whatever default text the base supplies.
            ''' </summary>
            Public Sub New()
            End Sub
    
            ''' <summary>
            ''' The text passed here is what Message returns to the code that catches the exception.
            ''' </summary>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
    
            ''' <summary>
            ''' The inner exception is kept as InnerException, so the lower-level error that led to
            ''' this one stays reachable when the exception is logged or rethrown.
            ''' </summary>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
    
            ''' <summary>
            ''' Needed for the Serializable attribute to round-trip. This four-constructor set
            ''' repeats unchanged in every key, value and not-found type below.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Names its base as Deklarit.ForeignKeyNotFoundException. The qualification matters
        ''' because this class also nests its own ForeignKeyNotFoundException, and an unqualified
        ''' name inside the class would resolve to that nested type instead.
        ''' </summary>
        <Serializable()> _
        Public Class AddressTypeForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
    
            ''' <summary>
            ''' An instance built this way has no message of its own and no inner exception, so any
            ''' handler that reports it sees only the base default.
            ''' </summary>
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
        ''' Another direct subclass of Deklarit.ForeignKeyNotFoundException. It sits beside the
        ''' other foreign-key types, not under them, so catching one of them never catches this one.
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
        ''' Same shape as the other foreign-key types. Only the type name differs, so code that
        ''' needs to react to this case must catch it by name.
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
        ''' A DuplicateKeyException subclass. Catching Deklarit.DuplicateKeyException covers it
        ''' together with the address, medications, supplements, contacts, email, phone and referral
        ''' duplicate types in this file.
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
        ''' Same constructors and base as ClientMedicalConditionsDuplicateKeyException. The two
        ''' differ only in type, which lets a Catch handle each table's duplicate separately.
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
    
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Unlike its neighbours, this one derives from Deklarit.DataNotFoundException, so a
        ''' handler written for key or foreign-key errors does not catch it.
        ''' </summary>
        <Serializable()> _
        Public Class ClientNotFoundException
            Inherits Deklarit.DataNotFoundException
    
            ''' <summary>
            ''' Throwing this form gives no message. Use the message constructor when the catching
            ''' code needs to show which client was missing.
            ''' </summary>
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
        ''' DuplicateKeyException subclass with the standard four constructors. Nothing in this type
        ''' changes the base's behaviour.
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
        ''' Foreign-key subclass with the standard constructors. Like the others, its base is the
        ''' qualified DeKlarit type, not the nested ForeignKeyNotFoundException below.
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
        ''' Another DuplicateKeyException subclass. Because the types share a base, code that
        ''' catches the base can still tell the tables apart by testing the runtime type.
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
        ''' Derives from Deklarit.UserException, not from a key or lookup base. It belongs to a
        ''' different catch category than every other type here, and its name has no Exception
        ''' suffix.
        ''' </summary>
        <Serializable()> _
        Public Class EmailAddressInvalidValue
            Inherits Deklarit.UserException
    
            Public Sub New()
            End Sub
    
            ''' <summary>
            ''' The message passed here is the only detail this type carries about the value it
            ''' rejects. It has no property of its own holding that value.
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
        ''' Duplicate-key type with the same four-constructor set as the others. Deserialization
        ''' goes through the protected constructor at its end.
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
        ''' Foreign-key subclass of the DeKlarit base, declared with the same constructor set as its
        ''' siblings.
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
        ''' This nested type shadows Deklarit.ForeignKeyNotFoundException inside
        ''' ClientDetailsDataAdapter. None of the foreign-key types in this file derive from it, so
        ''' a Catch on the unqualified name inside the class does not catch them.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
    
            ''' <summary>
            ''' Outside code must write ClientDetailsDataAdapter.ForeignKeyNotFoundException to
            ''' reach this type. The plain name there refers to the DeKlarit one if the Deklarit
            ''' namespace is imported.
            ''' </summary>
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
        ''' Foreign-key subclass with the standard constructors. It adds no properties, so any
        ''' detail about the failed lookup travels only in the message.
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
        ''' Foreign-key subclass. Its constructors forward unchanged to the DeKlarit base, like
        ''' every type in this file.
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
        ''' Foreign-key subclass with the same four constructors. The parameterless one leaves
        ''' Message at the base default.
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
        ''' Foreign-key subclass. It is serializable only because it carries its own attribute and
        ''' the protected constructor below.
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
        ''' Foreign-key subclass, separate from ClientMedicalConditionsDuplicateKeyException. Both
        ''' relate to the same rows but sit under different bases, so one Catch does not cover both.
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
        ''' Foreign-key subclass. Like the medical-conditions pair, it shares no base with
        ''' ClientMedicationsDuplicateKeyException below DeKlarit's exception hierarchy.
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
        ''' Foreign-key subclass with the standard constructors and no added state.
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
        ''' Foreign-key subclass. Its inner-exception constructor keeps the cause when this type
        ''' wraps a lower-level failure.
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
        ''' DuplicateKeyException subclass. It sits beside PhoneTypeForeignKeyNotFoundException, not
        ''' above it, so each phone-related failure needs its own Catch.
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
        ''' Foreign-key subclass, distinct from PhoneDuplicateKeyException by base.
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
        ''' Foreign-key subclass with the standard four constructors.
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
        ''' DuplicateKeyException subclass. The referral duplicate and the two referral-related
        ''' foreign-key types that follow share no base below DeKlarit's exception hierarchy.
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
        ''' Foreign-key subclass using the qualified DeKlarit base.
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
        ''' Foreign-key subclass with the standard constructors.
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
        ''' Foreign-key subclass. It is separate from ClientSupplementsDuplicateKeyException, which
        ''' derives from the duplicate-key base instead.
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
        ''' Foreign-key subclass with the standard constructors and no added members.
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
        ''' Foreign-key subclass. It is the last of the qualified foreign-key types in this file.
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

#Region "ClientDuplicateKeyException"

        'This Exception is thrown when an Insert method 
        'tries to insert a duplicated record
        <Serializable()> _
        Public Class ClientDuplicateKeyException
            Inherits DuplicateKeyException

            ''' <summary>
            ''' The parameterless, message and message-plus-inner constructors follow the usual
            ''' exception pattern. The inner form keeps an underlying error as the cause.
            ''' </summary>
            Public Sub New()
                ' The explicit MyBase.New() call has the same effect as the implicit one in the
                ' parameterless constructors above.
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                ' The message is kept by the base and returned as Message, so a throw site can
                ' name the duplicated key there.
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' The Serializable attribute needs this constructor to round-trip. Removing it breaks
            ''' deserialization at run time, not at compile time.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region "GeneralLedgerInvalidDeleteException"

        'This Exception is thrown when a Delete method 
        'tries to delete a record containing detail dependents
        <Serializable()> _
        Public Class GeneralLedgerInvalidDeleteException
            Inherits InvalidDeleteException

            ''' <summary>
            ''' Callers can catch InvalidDeleteException for any blocked delete, or this type to
            ''' tell ledger dependents apart from history or appointment ones.
            ''' </summary>
            Public Sub New()
                ' The explicit MyBase.New() here matches the implicit call the unqualified types
                ' above rely on.
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' This has the same serialization requirement as the other exception types in this
            ''' class.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region "ClientHistoryInvalidDeleteException"

        'This Exception is thrown when a Delete method 
        'tries to delete a record containing detail dependents
        <Serializable()> _
        Public Class ClientHistoryInvalidDeleteException
            Inherits InvalidDeleteException

            ''' <summary>
            ''' Shares the InvalidDeleteException base with the ledger, appointment and
            ''' appointment-alteration types, so one Catch of that base covers all four
            ''' blocked-delete cases in this file.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                ' Keeping the inner exception lets a handler see the lower-level error behind the
                ' blocked delete.
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region "AppointmentsInvalidDeleteException"

        'This Exception is thrown when a Delete method 
        'tries to delete a record containing detail dependents
        <Serializable()> _
        Public Class AppointmentsInvalidDeleteException
            Inherits InvalidDeleteException

            ''' <summary>
            ''' Another InvalidDeleteException subclass with the same four constructors. Only its
            ''' type tells a handler which kind of dependent blocked the delete.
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

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region "AppointmentAlterationsInvalidDeleteException"

        'This Exception is thrown when a Delete method 
        'tries to delete a record containing detail dependents
        <Serializable()> _
        Public Class AppointmentAlterationsInvalidDeleteException
            Inherits InvalidDeleteException

            ''' <summary>
            ''' The fourth InvalidDeleteException subclass. A Catch meant for one of the four types
            ''' must come before any Catch for the shared base.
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

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#End Region

#Region " Events "

        ' Define the structure of a delegate.
        Public Delegate Sub ClientUpdateEventHandler(ByVal sender As Object, ByVal e As ClientEventArgs)
        ''' <summary>
        ''' Each delegate keeps the sender-plus-args shape of .NET events, so one handler method can
        ''' serve every event of its type. The args class decides which details a subscriber
        ''' receives. Because they are nested, outside code refers to them through
        ''' ClientDetailsDataAdapter.
        ''' </summary>
        Public Delegate Sub PhoneUpdateEventHandler(ByVal sender As Object, ByVal e As PhoneEventArgs)
        ''' <summary>
        ''' The args parameter is strongly typed. A method written for PhoneEventArgs cannot be
        ''' attached here, and a handler for this event reads an AddressRow without a cast.
        ''' </summary>
        Public Delegate Sub AddressUpdateEventHandler(ByVal sender As Object, ByVal e As AddressEventArgs)
        ''' <summary>
        ''' One delegate type serves both EmailUpdating and EmailUpdated. A handler attached to both
        ''' cannot tell which one fired from its arguments, since e.StatementType gives the kind of
        ''' statement, not whether the save has happened.
        ''' </summary>
        Public Delegate Sub EmailUpdateEventHandler(ByVal sender As Object, ByVal e As EmailEventArgs)
        ''' <summary>
        ''' sender is declared as Object, but the raising methods in the other part of this class
        ''' pass Me. A handler can cast sender back to ClientDetailsDataAdapter to reach the
        ''' adapter.
        ''' </summary>
        Public Delegate Sub ReferralUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralEventArgs)
        ''' <summary>
        ''' Handlers run inside the raising method. An exception thrown by a ContactsUpdating or
        ''' ContactsUpdated handler reaches the code that triggered the event.
        ''' </summary>
        Public Delegate Sub ContactsUpdateEventHandler(ByVal sender As Object, ByVal e As ContactsEventArgs)
        ''' <summary>
        ''' Used by ClientSupplementsUpdating and ClientSupplementsUpdated. A handler receives the
        ''' same args instance the raising code holds, so any change it makes to e.Row is visible
        ''' there after the event returns.
        ''' </summary>
        Public Delegate Sub ClientSupplementsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientSupplementsEventArgs)
        ''' <summary>
        ''' Same shape as the other delegates. Attaching a handler makes the event field
        ''' non-Nothing, which is the only condition the raising method checks before it raises the
        ''' event.
        ''' </summary>
        Public Delegate Sub ClientMedicationsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientMedicationsEventArgs)
        ''' <summary>
        ''' The matching args type exposes Row with a setter. A handler on this delegate can replace
        ''' the row the args hold, and any code that reads e.Row afterwards sees the replacement.
        ''' </summary>
        Public Delegate Sub ClientMedicalConditionsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientMedicalConditionsEventArgs)

#End Region


    End Class 'ClientDetailsDataAdapter

End Namespace
