' Defines the XPO mapping for referrals and for the lookup of reasons they point to. A
' ReferralReason assigns its own GUID when constructed in code, while XPO generates a Referral's
' GUID key on first save. A Referral links to a Referrers record, a ReferralReason and a Client
' through associations whose key columns are named explicitly with Persistent. On creation a
' Referral is marked current and dated today, and its visit counters, EAP number and every
' diagnosis, treatment and medication flag are reset; callers then fill the remaining clinical and
' demographic fields. EAPReferralQtyRemaining derives the unused visit count from two stored
' counters.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Lookup row giving a short abbreviation and a full text for a referral reason, referenced by
''' Referral.ReferralReason.
''' </summary>
Public Class ReferralReason
    Inherits XPLiteObject
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
        ' This constructor is used when an object is created from code.
        ' You may place your own code here.
    End Sub
    ''' <summary>
    ''' AfterConstruction runs only for objects created in code, not for rows loaded from storage,
    ''' so this never overwrites a loaded key. Because the key uses plain Key() without
    ''' auto-generation, this assignment is the only place a new reason gets its identifier.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place your initialization code here.
        fReferralReasonGUID = System.Guid.NewGuid
    End Sub
    ''' <summary>
    ''' The private field itself is the persistent key member, stored in the column
    ''' ReferralReasonGUID; the public property below has no setter.
    ''' </summary>
    <Key()> <Persistent("ReferralReasonGUID")> _
    Dim fReferralReasonGUID As Guid
    ''' <summary>
    ''' PersistentAlias lets criteria and sorting refer to ReferralReasonGUID by evaluating to the
    ''' private field, while only code inside the class can change the value.
    ''' </summary>
    <PersistentAlias("fReferralReasonGUID")> _
    Public ReadOnly Property ReferralReasonGUID() As System.Guid
        Get
            Return fReferralReasonGUID
        End Get
    End Property
    ''' <summary>
    ''' The association name must match the one on Referral.ReferralReason, or XPO cannot pair the
    ''' two ends.
    ''' </summary>
    <Association("Referral-ReferralReason")> _
    <DelayedAttribute()> _
    Public ReadOnly Property Referral() As XPCollection(Of Referral)
        Get
            Return Nothing
        End Get
    End Property
    Dim fReferralReasonAbbreviation As String
    ''' <summary>
    ''' Abbreviation column limited to 10 characters.
    ''' </summary>
    <Size(10)> _
    Public Property ReferralReasonAbbreviation() As String
        Get
            Return fReferralReasonAbbreviation
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralReasonAbbreviation", fReferralReasonAbbreviation, value)
        End Set
    End Property
    Dim fReferralReason_ As String
    ''' <summary>
    ''' Visual Basic does not allow a member to share its enclosing class's name, so the property
    ''' carries a trailing underscore and Persistent maps it back to the column ReferralReason.
    ''' </summary>
    <Persistent("ReferralReason")> _
    Public Property ReferralReason_() As String
        Get
            Return fReferralReason_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralReason_", fReferralReason_, value)
        End Set
    End Property

    ''' <summary>
    ''' Lazily created shared criteria helper, reused after the first read.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' The operand is named after the private field, which matches the PersistentAlias
        ''' expression, so a criterion such as Fields.fReferralReasonGUID = someGuid compares
        ''' directly against the key column.
        ''' </summary>
        Public ReadOnly Property fReferralReasonGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("fReferralReasonGUID"))
            End Get
        End Property
    End Class
    Private Shared _Fields As FieldsClass
End Class

''' <summary>
''' One referral for a client. It carries the referrer, the reason, the duration limits, EAP usage
''' counters, and a set of diagnosis, treatment-type and medication flags plus free-text notes.
''' </summary>
Public Class Referral
    Inherits XPLiteObject

    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
        ' This constructor is used when an object is created from code.
        ' You may place your own code here.
    End Sub
    ''' <summary>
    ''' Runs once for objects created in code. Each assignment goes through a property setter, so
    ''' SetPropertyValue records it as a change on the new object. String fields not listed here,
    ''' such as conclusion or icd_other, stay Nothing, while EAPReferralNumber starts as an empty
    ''' string.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place your initialization code here.
        IsCurrentReferral = True
        ' Starting both counters at 0 makes EAPReferralQtyRemaining read 0 on a fresh referral
        ' until the visit limit is set.
        ReferralDurationNoOfVisits = 0
        EAPReferralQtyUsed = 0
        EAPReferralNumber = String.Empty
        ' Now.Date drops the time part, so a referral created at 14:35 gets today's date at
        ' midnight, local time.
        ReferralDate = Now.Date
        additional_sessions = false
        icd_unknown = False
        icd_f1 = False
        icd_f2 = False
        icd_f3 = False
        icd_f4 = False
        icd_f5 = False
        icd_no_formal_diagnosis = False
        st_diagnosis = False
        st_psycho_ed = False
        st_cbt_behaviour = False
        st_cbt_cognitive = False
        st_cbt_relaxation = False
        st_cbt_skills = False
        st_interpersonal = False
        st_narrative = False
        med_benzo = False
        med_antidep = False
        med_mood = False
        med_pheno = False
        st_family_therapy = False
        st_play_therapy = False
        st_parent_behaviour = False


    End Sub

    Dim fReferrer As Referrers
    ''' <summary>
    ''' Persistent names the key column ReferrerGUID. NoForeignKey stops XPO from creating a
    ''' database constraint for it, so the column is not checked against the Referrers table.
    ''' </summary>
    <Persistent("ReferrerGUID")> _
    <NoForeignKey(), Association("Referral-Referrers")> _
    Public Property Referrers() As Referrers
        Get
            Return fReferrer
        End Get
        Set(ByVal value As Referrers)
            SetPropertyValue("Referrers", fReferrer, value)
        End Set
    End Property

    Dim fReferralDetails As String
    ''' <summary>
    ''' Unlimited size makes XPO create a large text column in place of a fixed-length one.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property ReferralDetails() As String
        Get
            Return fReferralDetails
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralDetails", fReferralDetails, value)
        End Set
    End Property
    ''' <summary>
    ''' Reads through the Referrers reference, so a referrer must be assigned first; when Referrers
    ''' is Nothing, this access throws NullReferenceException.
    ''' </summary>
    Public ReadOnly Property ReferrersReferrerFullName As String
        Get
            Return Me.Referrers.ReferrerFullName
        End Get
    End Property
    Dim fReferralReason As ReferralReason
    ''' <summary>
    ''' Pairs with ReferralReason.Referral by association name, and stores the reason's key in the
    ''' column ReferralReasonGUID.
    ''' </summary>
    <Association("Referral-ReferralReason")> _
    <Persistent("ReferralReasonGUID")> _
    Public Property ReferralReason() As ReferralReason
        Get
            Return fReferralReason
        End Get
        Set(ByVal value As ReferralReason)
            SetPropertyValue("ReferralReason", fReferralReason, value)
        End Set
    End Property
    Dim fReferralDate As Date
    Public Property ReferralDate() As Date
        Get
            Return fReferralDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ReferralDate", fReferralDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Not set in AfterConstruction, so it keeps the Integer default of 0 until assigned.
    ''' </summary>
    Dim fReferralDurationMonths As Integer
    Public Property ReferralDurationMonths() As Integer
        Get
            Return fReferralDurationMonths
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ReferralDurationMonths", fReferralDurationMonths, value)
        End Set
    End Property


    Dim fReferralDurationNoOfVisits As Integer
    Public Property ReferralDurationNoOfVisits() As Integer
        Get
            Return fReferralDurationNoOfVisits
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ReferralDurationNoOfVisits", fReferralDurationNoOfVisits, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as a raw integer with no XPO reference, so nothing here checks it against an
    ''' insurance type table.
    ''' </summary>
    Dim fInsuranceTypeID As Integer
    Public Property InsuranceTypeID() As Integer
        Get
            Return fInsuranceTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("InsuranceTypeID", fInsuranceTypeID, value)
        End Set
    End Property


    ''' <summary>
    ''' Set True for every new referral in AfterConstruction; this class does not clear the flag on
    ''' a client's other referrals.
    ''' </summary>
    Dim fIsCurrentReferral As Boolean
    Public Property IsCurrentReferral() As Boolean
        Get
            Return fIsCurrentReferral
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsCurrentReferral", fIsCurrentReferral, value)
        End Set
    End Property

    Dim fReferralGUID As Guid
    ''' <summary>
    ''' Key(True) on a Guid: XPO generates the value when the referral is first saved.
    ''' </summary>
    <Key(True)> _
    Public Property ReferralGUID() As System.Guid
        Get
            Return fReferralGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("ReferralGUID", fReferralGUID, value)
        End Set
    End Property

    Dim fClient As Client
    ''' <summary>
    ''' Stores the client's key in the column ClientGUID; the name "Client-Referrals" has to match
    ''' the collection declared on the Client side.
    ''' </summary>
    <Persistent("ClientGUID")> _
    <Association("Client-Referrals")> _
    Public Property Client() As Client
        Get
            Return fClient
        End Get
        Set(ByVal value As Client)
            SetPropertyValue("Client", fClient, value)
        End Set
    End Property


    Dim fEAPReferralNumber As String
    <Size(50)> _
    Public Property EAPReferralNumber() As String
        Get
            Return fEAPReferralNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EAPReferralNumber", fEAPReferralNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Counts EAP visits already consumed; subtracted from ReferralDurationNoOfVisits to give
    ''' EAPReferralQtyRemaining.
    ''' </summary>
    Dim fEAPReferralQtyUsed As Integer
    Public Property EAPReferralQtyUsed() As Integer
        Get
            Return fEAPReferralQtyUsed
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("EAPReferralQtyUsed", fEAPReferralQtyUsed, value)
        End Set
    End Property


    Dim fReferralOrderNo As String
    <Size(50)> _
    Public Property ReferralOrderNo() As String
        Get
            Return fReferralOrderNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralOrderNo", fReferralOrderNo, value)
        End Set
    End Property

    Dim fReferralATAPSNo As String
    <Size(50)> _
     Public Property ReferralATAPSNo() As String
        Get
            Return fReferralATAPSNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralATAPSNo", fReferralATAPSNo, value)
        End Set
    End Property

    ''' <summary>
    ''' String properties without a Size attribute, from here on, get XPO's default string column
    ''' size, not the 50-character limit used above.
    ''' </summary>
    Dim _lives_alone As String
    Public Property lives_alone As String
        Get
            Return _lives_alone
        End Get
        Set(ByVal value As String)
            SetPropertyValue("lives_alone", _lives_alone, value)
        End Set
    End Property
    Dim _low_income As String
    Public Property low_income As String
        Get
            Return _low_income
        End Get
        Set(ByVal value As String)
            SetPropertyValue("low_income", _low_income, value)
        End Set
    End Property
    Dim _education As String
    Public Property education As String
        Get
            Return _education
        End Get
        Set(ByVal value As String)
            SetPropertyValue("education", _education, value)
        End Set
    End Property
    ''' <summary>
    ''' Reset to False in AfterConstruction.
    ''' </summary>
    Dim _additional_sessions As Boolean
    Public Property additional_sessions As Boolean
        Get
            Return _additional_sessions
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("additional_sessions", _additional_sessions, value)
        End Set
    End Property
    Dim _conclusion As String
    Public Property conclusion As String
        Get
            Return _conclusion
        End Get
        Set(ByVal value As String)
            SetPropertyValue("conclusion", _conclusion, value)
        End Set
    End Property
    Dim _icd_other As String
    Public Property icd_other As String
        Get
            Return _icd_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue("icd_other", _icd_other, value)
        End Set
    End Property
    ''' <summary>
    ''' The icd_ booleans are independent columns; nothing here prevents icd_unknown or
    ''' icd_no_formal_diagnosis from being True alongside an F-flag.
    ''' </summary>
    Dim _icd_unknown As Boolean
    Public Property icd_unknown As Boolean
        Get
            Return _icd_unknown
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_unknown", _icd_unknown, value)
        End Set
    End Property
    Dim _icd_f1 As Boolean
    Public Property icd_f1 As Boolean
        Get
            Return _icd_f1
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_f1", _icd_f1, value)
        End Set
    End Property
    Dim _icd_f2 As Boolean
    Public Property icd_f2 As Boolean
        Get
            Return _icd_f2
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_f2", _icd_f2, value)
        End Set
    End Property
    Dim _icd_f3 As Boolean
    Public Property icd_f3 As Boolean
        Get
            Return _icd_f3
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_f3", _icd_f3, value)
        End Set
    End Property
    Dim _icd_f4 As Boolean
    Public Property icd_f4 As Boolean
        Get
            Return _icd_f4
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_f4", _icd_f4, value)
        End Set
    End Property
    Dim _icd_f5 As Boolean
    Public Property icd_f5 As Boolean
        Get
            Return _icd_f5
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_f5", _icd_f5, value)
        End Set
    End Property
    ''' <summary>
    ''' The st_ treatment flags are likewise independent booleans, with the free-text st_cbt_other
    ''' and st_other alongside them for unlisted types.
    ''' </summary>
    Dim _st_diagnosis As Boolean
    Public Property st_diagnosis As Boolean
        Get
            Return _st_diagnosis
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_diagnosis", _st_diagnosis, value)
        End Set
    End Property
    Dim _st_psycho_ed As Boolean
    Public Property st_psycho_ed As Boolean
        Get
            Return _st_psycho_ed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_psycho_ed", _st_psycho_ed, value)
        End Set
    End Property
    Dim _st_cbt_behaviour As Boolean
    Public Property st_cbt_behaviour As Boolean
        Get
            Return _st_cbt_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_cbt_behaviour", _st_cbt_behaviour, value)
        End Set
    End Property
    Dim _st_cbt_cognitive As Boolean
    Public Property st_cbt_cognitive As Boolean
        Get
            Return _st_cbt_cognitive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_cbt_cognitive", _st_cbt_cognitive, value)
        End Set
    End Property
    Dim _st_cbt_relaxation As Boolean
    Public Property st_cbt_relaxation As Boolean
        Get
            Return _st_cbt_relaxation
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_cbt_relaxation", _st_cbt_relaxation, value)
        End Set
    End Property
    Dim _st_cbt_skills As Boolean
    Public Property st_cbt_skills As Boolean
        Get
            Return _st_cbt_skills
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_cbt_skills", _st_cbt_skills, value)
        End Set
    End Property
    Dim _st_cbt_other As String
    Public Property st_cbt_other As String
        Get
            Return _st_cbt_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue("st_cbt_other", _st_cbt_other, value)
        End Set
    End Property
    Dim _st_interpersonal As Boolean
    Public Property st_interpersonal As Boolean
        Get
            Return _st_interpersonal
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_interpersonal", _st_interpersonal, value)
        End Set
    End Property
    Dim _st_other As String
    Public Property st_other As String
        Get
            Return _st_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue("st_other", _st_other, value)
        End Set
    End Property
    Dim _st_narrative As Boolean
    Public Property st_narrative As Boolean
        Get
            Return _st_narrative
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_narrative", _st_narrative, value)
        End Set
    End Property
    ''' <summary>
    ''' Medication flags, each its own boolean column and each reset to False on creation.
    ''' </summary>
    Dim _med_benzo As Boolean
    Public Property med_benzo As Boolean
        Get
            Return _med_benzo
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("med_benzo", _med_benzo, value)
        End Set
    End Property
    Dim _med_antidep As Boolean
    Public Property med_antidep As Boolean
        Get
            Return _med_antidep
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("med_antidep", _med_antidep, value)
        End Set
    End Property
    Dim _med_mood As Boolean
    Public Property med_mood As Boolean
        Get
            Return _med_mood
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("med_mood", _med_mood, value)
        End Set
    End Property
    Dim _med_pheno As Boolean
    Public Property med_pheno As Boolean
        Get
            Return _med_pheno
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("med_pheno", _med_pheno, value)
        End Set
    End Property
    Dim _previous_care As String
    Public Property previous_care As String
        Get
            Return _previous_care
        End Get
        Set(ByVal value As String)
            SetPropertyValue("previous_care", _previous_care, value)
        End Set
    End Property
    Dim _referral_type As String
    ''' <summary>
    ''' Limited to 50 characters, like referrer_type below.
    ''' </summary>
    <Size(50)> Public Property referral_type As String
        Get
            Return _referral_type
        End Get
        Set(ByVal value As String)
            SetPropertyValue("referral_type", _referral_type, value)
        End Set
    End Property
    ''' <summary>
    ''' Computed on every read and not persisted: visits allowed minus visits used. With 10 allowed
    ''' and 4 used it returns 6; with 3 allowed and 5 used it returns -2, since nothing clamps the
    ''' result. Assigning to the property name sets Visual Basic's implicit return value.
    ''' </summary>
    Public ReadOnly Property EAPReferralQtyRemaining As Integer
        Get
            EAPReferralQtyRemaining = ReferralDurationNoOfVisits - EAPReferralQtyUsed
        End Get
    End Property
    ''' <summary>
    ''' Added to the reset list in AfterConstruction with the other icd_ flags.
    ''' </summary>
    Dim _icd_no_formal_diagnosis As Boolean
    Public Property icd_no_formal_diagnosis As Boolean
        Get
            Return _icd_no_formal_diagnosis
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("icd_no_formal_diagnosis", _icd_no_formal_diagnosis, value)
        End Set
    End Property
    ''' <summary>
    ''' The family, parent-behaviour and play therapy flags are also reset to False on creation.
    ''' </summary>
    Dim _st_family_therapy As Boolean
    Public Property st_family_therapy As Boolean
        Get
            Return _st_family_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_family_therapy", _st_family_therapy, value)
        End Set
    End Property
    Dim _st_parent_behaviour As Boolean
    Public Property st_parent_behaviour As Boolean
        Get
            Return _st_parent_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_parent_behaviour", _st_parent_behaviour, value)
        End Set
    End Property
    Dim _st_play_therapy As Boolean
    Public Property st_play_therapy As Boolean
        Get
            Return _st_play_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("st_play_therapy", _st_play_therapy, value)
        End Set
    End Property
    ''' <summary>
    ''' Neither birth date field is set in AfterConstruction, so a new referral holds the Date
    ''' default value until assigned.
    ''' </summary>
    Dim _birth_date As Date
    Public Property birth_date As Date
        Get
            Return _birth_date
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("birth_date", _birth_date, value)
        End Set
    End Property
    Dim _due_birth_date As Date
    Public Property due_birth_date As Date
        Get
            Return _due_birth_date
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("due_birth_date", _due_birth_date, value)
        End Set
    End Property
    Dim _referrer_type As String
    <Size(50)> Public Property referrer_type As String
        Get
            Return _referrer_type
        End Get
        Set(ByVal value As String)
            SetPropertyValue("referrer_type", _referrer_type, value)
        End Set
    End Property

    ''' <summary>
    ''' Lazily created shared criteria helper; this class exposes only the Client path through it.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' Returns a Client.FieldsClass prefixed with "Client", so Referral.Fields.Client.X builds
        ''' the path "Client.X" for criteria across the association. A new instance is made on each
        ''' read.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
    End Class
    Private Shared _fields As FieldsClass
End Class

End Namespace
