' Maps a referrer record (names, contact details, provider and messaging identifiers, status
' flags) to a database table through XPO, with every persisted property going through
' SetPropertyValue. AfterConstruction gives each newly created referrer its key and creation time.
' Read-only non-persistent properties format display names and resolve the stored title and
' postcode GUIDs into text by querying the owning Session on every read. A shared FieldsClass
' instance supplies criteria operands so callers can build filters on ReferrerGUID.
Namespace Data
Public Class Referrers
    Inherits DevExpress.Xpo.XPLiteObject

    Private fReferrerGUID As Guid
    ''' <summary>
    ''' Key(False) means XPO does not generate this key; AfterConstruction assigns it, so a referrer
    ''' built outside that path keeps Guid.Empty until set by hand.
    ''' </summary>
    <DevExpress.Xpo.Key(False)> _
    Public Property ReferrerGUID() As Guid
        Get
            Return fReferrerGUID
        End Get
        Set(ByVal value As Guid)
            ' SetPropertyValue stores the value in the backing field and raises XPO's change
            ' notification, which marks the object as needing to be saved.
            SetPropertyValue("ReferrerGUID", fReferrerGUID, value)
        End Set
    End Property

    <DevExpress.Xpo.Association("Referral-Referrers")> _
    <DevExpress.Xpo.Delayed()> _
    Public ReadOnly Property [Referral]() As DevExpress.Xpo.XPCollection(Of Referral)
        Get
            Return Nothing
        End Get
    End Property

    Private fReferrerFirstName As String
    ''' <summary>
    ''' Size(50) caps the mapped column at 50 characters; string properties without a Size attribute
    ''' get XPO's default column length.
    ''' </summary>
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerFirstName() As String
        Get
            Return fReferrerFirstName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerFirstName", fReferrerFirstName, value)
        End Set
    End Property

    Private fReferrerLastName As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerLastName() As String
        Get
            Return fReferrerLastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerLastName", fReferrerLastName, value)
        End Set
    End Property

    Private fReferrerOrganisation As String
    Public Property ReferrerOrganisation() As String
        Get
            Return fReferrerOrganisation
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerOrganisation", fReferrerOrganisation, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled once from the local clock in AfterConstruction; it is not refreshed when the referrer
    ''' is later edited.
    ''' </summary>
    Private fReferrerCreated As Date
    Public Property ReferrerCreated() As Date
        Get
            Return fReferrerCreated
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ReferrerCreated", fReferrerCreated, value)
        End Set
    End Property

    Private fReferrerPhone1 As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerPhone1() As String
        Get
            Return fReferrerPhone1
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerPhone1", fReferrerPhone1, value)
        End Set
    End Property

    Private fReferrerPhone2 As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerPhone2() As String
        Get
            Return fReferrerPhone2
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerPhone2", fReferrerPhone2, value)
        End Set
    End Property

    Private fReferrerFax As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerFax() As String
        Get
            Return fReferrerFax
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerFax", fReferrerFax, value)
        End Set
    End Property

    Private fReferrerAddressLine1 As String
    Public Property ReferrerAddressLine1() As String
        Get
            Return fReferrerAddressLine1
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerAddressLine1", fReferrerAddressLine1, value)
        End Set
    End Property

    Private fReferrerAddressLine2 As String
    Public Property ReferrerAddressLine2() As String
        Get
            Return fReferrerAddressLine2
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerAddressLine2", fReferrerAddressLine2, value)
        End Set
    End Property

    Private fReferrerProviderID As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerProviderID() As String
        Get
            Return fReferrerProviderID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerProviderID", fReferrerProviderID, value)
        End Set
    End Property

    Private fReferrerEmail As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ReferrerEmail() As String
        Get
            Return fReferrerEmail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerEmail", fReferrerEmail, value)
        End Set
    End Property

    ''' <summary>
    ''' This and the next two GUIDs are plain values, not associations; ReferrerTitleText,
    ''' ReferrerPostcode, ReferrerSuburb and ReferrerStateRegion look them up on demand.
    ''' </summary>
    Private fReferralSourceGUID As Guid
    Public Property ReferralSourceGUID() As Guid
        Get
            Return fReferralSourceGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ReferralSourceGUID", fReferralSourceGUID, value)
        End Set
    End Property

    Private fReferrerTitleGUID As Guid
    Public Property ReferrerTitleGUID() As Guid
        Get
            Return fReferrerTitleGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ReferrerTitleGUID", fReferrerTitleGUID, value)
        End Set
    End Property

    Private fReferrerPostcodeGUID As Guid
    Public Property ReferrerPostcodeGUID() As Guid
        Get
            Return fReferrerPostcodeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ReferrerPostcodeGUID", fReferrerPostcodeGUID, value)
        End Set
    End Property

    Private fArgusEmailAddress As String
    <DevExpress.Xpo.Size(50)> _
    Public Property ArgusEmailAddress() As String
        Get
            Return fArgusEmailAddress
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArgusEmailAddress", fArgusEmailAddress, value)
        End Set
    End Property

    Private fReferrerSecureMessagingProvider As String
    ''' <summary>
    ''' Size(1) limits this column to a single character.
    ''' </summary>
    <DevExpress.Xpo.Size(1)> _
    Public Property ReferrerSecureMessagingProvider() As String
        Get
            Return fReferrerSecureMessagingProvider
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerSecureMessagingProvider", fReferrerSecureMessagingProvider, value)
        End Set
    End Property

    Private fReferralNetUserID As String
    Public Property ReferralNetUserID() As String
        Get
            Return fReferralNetUserID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralNetUserID", fReferralNetUserID, value)
        End Set
    End Property

    Private fMedicalObjectsUserID As String
    <DevExpress.Xpo.Size(50)> _
    Public Property MedicalObjectsUserID() As String
        Get
            Return fMedicalObjectsUserID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("MedicalObjectsUserID", fMedicalObjectsUserID, value)
        End Set
    End Property

    Private fReferrerInactive As Boolean
    Public Property ReferrerInactive() As Boolean
        Get
            Return fReferrerInactive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ReferrerInactive", fReferrerInactive, value)
        End Set
    End Property

    Private fReferrerATAPSCode As Integer
    Public Property ReferrerATAPSCode() As Integer
        Get
            Return fReferrerATAPSCode
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ReferrerATAPSCode", fReferrerATAPSCode, value)
        End Set
    End Property

    Private _referrerATAPSType As String
    Public Property ReferrerATAPSType() As String
        Get
            Return _referrerATAPSType
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ReferrerATAPSType", _referrerATAPSType, Value)
        End Set
    End Property

    <DevExpress.Xpo.NonPersistent()> _
    Public ReadOnly Property ReferrerFullName() As String
        Get
            ' Example: "Ann" and "Lee" give "Ann Lee"; an empty first name with "Lee" gives "Lee";
            ' both empty give String.Empty; "Ann" with an empty last name gives "Ann " with a
            ' trailing space.
            If String.IsNullOrEmpty(ReferrerFirstName) Then
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return String.Empty
                Else
                    Return ReferrerLastName
                End If
            Else
                Return String.Format("{0} {1}", ReferrerFirstName, ReferrerLastName)
            End If
        End Get
    End Property

    <DevExpress.Xpo.NonPersistent()> _
    Public ReadOnly Property ReferrerLastFirstName() As String
        Get
            ' Example: "Ann" and "Lee" give "Lee, Ann"; an empty first name returns the last name
            ' alone; "Ann" with an empty last name gives ", Ann".
            If String.IsNullOrEmpty(ReferrerFirstName) Then
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return String.Empty
                Else
                    Return ReferrerLastName
                End If
            Else
                Return String.Format("{0}, {1}", ReferrerLastName, ReferrerFirstName)
            End If
        End Get
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction only for newly created objects, not for ones loaded from the
    ''' database, so loaded referrers keep their stored GUID and creation date.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ReferrerGUID = Guid.NewGuid
        ReferrerCreated = Now()

    End Sub

    <DevExpress.Xpo.NonPersistent()> _
    Public ReadOnly Property ReferrerPostcode() As String
        Get
            ' Reads the backing field and issues a FindObject query on every access, with no
            ' caching; an unset or unmatched GUID returns "".
            Dim _postcode = Session.FindObject(Of Postcode)(DevExpress.Data.Filtering.CriteriaOperator.Parse("PostcodeGUID = ?", fReferrerPostcodeGUID))
            If _postcode IsNot Nothing Then
                Return _postcode.Postcode_
            Else
                Return ""
            End If
        End Get
    End Property

    <DevExpress.Xpo.NonPersistent()> _
    Public ReadOnly Property ReferrerSuburb() As String
        Get
            ' Performs its own lookup, separate from ReferrerPostcode, so reading postcode, suburb
            ' and state runs three queries.
            Dim _postcode = Session.FindObject(Of Postcode)(DevExpress.Data.Filtering.CriteriaOperator.Parse("PostcodeGUID = ?", fReferrerPostcodeGUID))
            If _postcode IsNot Nothing Then
                Return _postcode.Suburb
            Else
                Return ""
            End If
        End Get
    End Property

    <DevExpress.Xpo.NonPersistent()> _
    Public ReadOnly Property ReferrerStateRegion() As String
        Get
            Dim _postcode = Session.FindObject(Of Postcode)(DevExpress.Data.Filtering.CriteriaOperator.Parse("PostcodeGUID = ?", fReferrerPostcodeGUID))
            If _postcode IsNot Nothing Then
                ' A matched postcode must have a StateRegion, because it is dereferenced without a
                ' check; only a missing postcode falls back to "".
                Return _postcode.StateRegion.StateRegion
            Else
                Return ""
            End If
        End Get
    End Property

    <DevExpress.Xpo.NonPersistent()> _
    Public ReadOnly Property ReferrerTitleText() As String
        Get
            ' Resolves ReferrerTitleGUID against Titles on each read and returns "" when nothing
            ' matches.
            Dim _title = Session.FindObject(Of Titles)(DevExpress.Data.Filtering.CriteriaOperator.Parse("TitleGUID = ?", fReferrerTitleGUID))
            If _title IsNot Nothing Then
                Return _title.Title
            Else
                Return ""
            End If
        End Get
    End Property

    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Creates the shared FieldsClass on first access and returns that same instance
            ' afterwards.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Despite the f prefix, builds an operand for the ReferrerGUID property; GetNestedName
        ''' prefixes it with the path given to the constructor, so New FieldsClass("Owner") yields
        ''' "Owner.ReferrerGUID".
        ''' </summary>
        Public ReadOnly Property fReferrerGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ReferrerGUID"))
            End Get
        End Property
    End Class

End Class
End Namespace
