' Wraps a remote referral-network service in a client class, so the rest of the program can call
' its operations as ordinary methods, and declares two enums that its messages use. Each operation
' appears twice. A message-level method hands a wrapper request object to the WCF channel and
' returns the wrapper response. A plain method builds that wrapper from its arguments, calls the
' message-level method through the service interface, and returns one body member of the reply.
' The channel and its endpoint come from the constructor that created the instance, and exceptions
' from the channel pass through to callers unhandled.
Option Strict On
Option Explicit On


Namespace ReferralNetWS
    
    ''' <summary>
    ''' The class is both a ClientBase over Referral_PortType and an implementer of that interface,
    ''' which lets each plain method cast Me to the interface and reach its message-level partner.
    ''' DebuggerStepThrough makes the debugger step over these members. An instance owns one
    ''' channel, and the class adds no close or dispose logic of its own, so closing the client, or
    ''' aborting it after a failed call, is left to the caller.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Referral_PortTypeClient
        Inherits System.ServiceModel.ClientBase(Of LORRORIA.ReferralNetWS.Referral_PortType)
        Implements LORRORIA.ReferralNetWS.Referral_PortType
        
        ''' <summary>
        ''' Uses the client endpoint for Referral_PortType from the application configuration;
        ''' ClientBase fails if the configuration does not single out one endpoint for this
        ''' contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration, which is needed when several
        ''' endpoints share this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviours from the named configuration endpoint but sends to
        ''' remoteAddress instead of the configured address, so one configured binding can be aimed
        ''' at different hosts.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same address override as the string form, but an EndpointAddress can also carry identity
        ''' and headers that a plain URI string cannot.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Bypasses configuration entirely: binding and address are supplied in code, so settings
        ''' such as security mode or message size limits must already be set on the binding passed
        ''' here.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Message-level RetrieveVersion: the wrapper goes straight to the channel, which
        ''' serialises it, sends it and deserialises the reply. EditorBrowsable Advanced hides this
        ''' overload from IntelliSense by default, so callers mostly see the parameterless form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function RetrieveVersion(ByVal request As LORRORIA.ReferralNetWS.RetrieveVersionRequest) As LORRORIA.ReferralNetWS.RetrieveVersionResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveVersion
            ' MyBase.Channel is the proxy that ClientBase builds for the endpoint, and a call on
            ' it opens the client if it is not yet open. A communication failure can leave the
            ' client Faulted, after which it has to be aborted and a new instance made.
            Return MyBase.Channel.RetrieveVersion(request)
        End Function
        
        ''' <summary>
        ''' Shares its name with the message-level method and differs from it only by taking no
        ''' parameters. It sends an empty RetrieveVersionRequest, because the operation takes no
        ''' input, and returns the RetrieveVersionResponse1 member; if the channel returned Nothing,
        ''' the member access would throw NullReferenceException.
        ''' </summary>
        Public Function RetrieveVersion() As LORRORIA.ReferralNetWS.RetrieveVersionResponseType
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveVersionRequest = New LORRORIA.ReferralNetWS.RetrieveVersionRequest()
            ' The cast reaches the interface member that the method above implements without
            ' naming that method, so this line does not depend on what the implementing method is
            ' called or on overload resolution between the two same-named forms.
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveVersionResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveVersion(inValue)
            Return retVal.RetrieveVersionResponse1
        End Function
        
        ''' <summary>
        ''' Message-level ListDocumentSets. Its name carries a ReferralNetWS_Referral_PortType_
        ''' prefix while the Implements clause binds it to the interface member ListDocumentSets,
        ''' which leaves the unprefixed name to the plain method below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_ListDocumentSets(ByVal request As LORRORIA.ReferralNetWS.ListDocumentSetsRequest1) As LORRORIA.ReferralNetWS.ListDocumentSetsResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.ListDocumentSets
            Return MyBase.Channel.ListDocumentSets(request)
        End Function
        
        ''' <summary>
        ''' Here the caller passes a ListDocumentSetsRequest body and the wrapper that goes on the
        ''' wire is ListDocumentSetsRequest1; in several other operations the 1 suffix falls on the
        ''' other side, so check which type is the wrapper before changing a signature.
        ''' </summary>
        Public Function ListDocumentSets(ByVal ListDocumentSetsRequest As LORRORIA.ReferralNetWS.ListDocumentSetsRequest) As LORRORIA.ReferralNetWS.DocumentSetsResponseType
            Dim inValue As LORRORIA.ReferralNetWS.ListDocumentSetsRequest1 = New LORRORIA.ReferralNetWS.ListDocumentSetsRequest1()
            ' The argument is not checked; Nothing is stored in the wrapper as it stands and
            ' handed to the channel.
            inValue.ListDocumentSetsRequest = ListDocumentSetsRequest
            Dim retVal As LORRORIA.ReferralNetWS.ListDocumentSetsResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).ListDocumentSets(inValue)
            ' Only the DocumentSetsResponse member of the reply wrapper reaches the caller.
            Return retVal.DocumentSetsResponse
        End Function
        
        ''' <summary>
        ''' ProvideAndRegisterDocumentSetb message form; the wrapper names and the interface member
        ''' keep the trailing b, and so does the plain method below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_ProvideAndRegisterDocumentSetb(ByVal request As LORRORIA.ReferralNetWS.ProvideAndRegisterDocumentSetbRequest) As LORRORIA.ReferralNetWS.ProvideAndRegisterDocumentSetbResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.ProvideAndRegisterDocumentSetb
            Return MyBase.Channel.ProvideAndRegisterDocumentSetb(request)
        End Function
        
        ''' <summary>
        ''' Sends a ProvideAndRegisterDocumentSetRequestType body through a wrapper member whose
        ''' name drops the b. The result is a RegistryResponseType, the same body type that
        ''' DeleteDocumentSet, ValidateMember, RevokeDocumentSet, the four MarkDocumentSet methods
        ''' and Invite return, so status handling can be shared across them.
        ''' </summary>
        Public Function ProvideAndRegisterDocumentSetb(ByVal ProvideAndRegisterDocumentSetRequest As LORRORIA.ReferralNetWS.ProvideAndRegisterDocumentSetRequestType) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.ProvideAndRegisterDocumentSetbRequest = New LORRORIA.ReferralNetWS.ProvideAndRegisterDocumentSetbRequest()
            inValue.ProvideAndRegisterDocumentSetRequest = ProvideAndRegisterDocumentSetRequest
            Dim retVal As LORRORIA.ReferralNetWS.ProvideAndRegisterDocumentSetbResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).ProvideAndRegisterDocumentSetb(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' RetrieveDocumentSet message form, forwarded to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveDocumentSet(ByVal request As LORRORIA.ReferralNetWS.RetrieveDocumentSetRequest) As LORRORIA.ReferralNetWS.RetrieveDocumentSetResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveDocumentSet
            Return MyBase.Channel.RetrieveDocumentSet(request)
        End Function
        
        ''' <summary>
        ''' Takes a plain string instead of a body object, stores it in RetrieveDocumentSetRequest1
        ''' and returns the RetrieveDocumentSet body of the reply; an empty string or Nothing is
        ''' sent without a check.
        ''' </summary>
        Public Function RetrieveDocumentSet(ByVal RetrieveDocumentSetRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveDocumentSet
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveDocumentSetRequest = New LORRORIA.ReferralNetWS.RetrieveDocumentSetRequest()
            inValue.RetrieveDocumentSetRequest1 = RetrieveDocumentSetRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveDocumentSetResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveDocumentSet(inValue)
            Return retVal.RetrieveDocumentSet
        End Function
        
        ''' <summary>
        ''' RetrieveDocumentSetMeta message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveDocumentSetMeta(ByVal request As LORRORIA.ReferralNetWS.RetrieveDocumentSetMetaRequest) As LORRORIA.ReferralNetWS.RetrieveDocumentSetMetaResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveDocumentSetMeta
            Return MyBase.Channel.RetrieveDocumentSetMeta(request)
        End Function
        
        ''' <summary>
        ''' Same shape as RetrieveDocumentSet, string in and the same RetrieveDocumentSet type out,
        ''' so callers can handle both results with one code path; only the wrapper types and the
        ''' remote operation differ.
        ''' </summary>
        Public Function RetrieveDocumentSetMeta(ByVal RetrieveDocumentSetMetaRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveDocumentSet
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveDocumentSetMetaRequest = New LORRORIA.ReferralNetWS.RetrieveDocumentSetMetaRequest()
            inValue.RetrieveDocumentSetMetaRequest1 = RetrieveDocumentSetMetaRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveDocumentSetMetaResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveDocumentSetMeta(inValue)
            Return retVal.RetrieveDocumentSet
        End Function
        
        ''' <summary>
        ''' DeleteDocumentSet message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_DeleteDocumentSet(ByVal request As LORRORIA.ReferralNetWS.DeleteDocumentSetRequest) As LORRORIA.ReferralNetWS.DeleteDocumentSetResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.DeleteDocumentSet
            Return MyBase.Channel.DeleteDocumentSet(request)
        End Function
        
        ''' <summary>
        ''' The parameter is named DeleteDocumentRequest and fills the wrapper member of the same
        ''' name, unlike most string operations here, whose member ends in Request1.
        ''' </summary>
        Public Function DeleteDocumentSet(ByVal DeleteDocumentRequest As String) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.DeleteDocumentSetRequest = New LORRORIA.ReferralNetWS.DeleteDocumentSetRequest()
            inValue.DeleteDocumentRequest = DeleteDocumentRequest
            Dim retVal As LORRORIA.ReferralNetWS.DeleteDocumentSetResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).DeleteDocumentSet(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' FindMember message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_FindMember(ByVal request As LORRORIA.ReferralNetWS.FindMemberRequest) As LORRORIA.ReferralNetWS.FindMemberResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.FindMember
            Return MyBase.Channel.FindMember(request)
        End Function
        
        ''' <summary>
        ''' Takes a FindRequestType body and returns FindMemberResponseType from the
        ''' FindMemberResponse1 member; here the 1 suffix marks a member of the reply wrapper rather
        ''' than a wrapper type.
        ''' </summary>
        Public Function FindMember(ByVal FindRequestType As LORRORIA.ReferralNetWS.FindRequestType) As LORRORIA.ReferralNetWS.FindMemberResponseType
            Dim inValue As LORRORIA.ReferralNetWS.FindMemberRequest = New LORRORIA.ReferralNetWS.FindMemberRequest()
            inValue.FindRequestType = FindRequestType
            Dim retVal As LORRORIA.ReferralNetWS.FindMemberResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).FindMember(inValue)
            Return retVal.FindMemberResponse1
        End Function
        
        ''' <summary>
        ''' ValidateMember keeps its plain name for the message form, as RetrieveVersion and
        ''' RetrieveClassifications do; these are the three operations whose plain form takes no
        ''' parameters.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ValidateMember(ByVal request As LORRORIA.ReferralNetWS.ValidateMemberRequest) As LORRORIA.ReferralNetWS.ValidateMemberResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.ValidateMember
            Return MyBase.Channel.ValidateMember(request)
        End Function
        
        ''' <summary>
        ''' No member of the wrapper is set, so the request body carries nothing from the caller;
        ''' the RegistryResponse of the reply is returned.
        ''' </summary>
        Public Function ValidateMember() As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.ValidateMemberRequest = New LORRORIA.ReferralNetWS.ValidateMemberRequest()
            Dim retVal As LORRORIA.ReferralNetWS.ValidateMemberResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).ValidateMember(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' FindRecipientByName message form; the request wrapper is FindRecipientByNameRequest1.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_FindRecipientByName(ByVal request As LORRORIA.ReferralNetWS.FindRecipientByNameRequest1) As LORRORIA.ReferralNetWS.FindRecipientByNameResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.FindRecipientByName
            Return MyBase.Channel.FindRecipientByName(request)
        End Function
        
        ''' <summary>
        ''' The one recipient search that takes a structured FindRecipientByNameRequest body; the
        ''' UID, Email, CertificateEmail and Natural searches take strings. All five return
        ''' RecipientResponse, so result handling can be shared.
        ''' </summary>
        Public Function FindRecipientByName(ByVal FindRecipientByNameRequest As LORRORIA.ReferralNetWS.FindRecipientByNameRequest) As LORRORIA.ReferralNetWS.RecipientResponse
            Dim inValue As LORRORIA.ReferralNetWS.FindRecipientByNameRequest1 = New LORRORIA.ReferralNetWS.FindRecipientByNameRequest1()
            inValue.FindRecipientByNameRequest = FindRecipientByNameRequest
            Dim retVal As LORRORIA.ReferralNetWS.FindRecipientByNameResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).FindRecipientByName(inValue)
            Return retVal.RecipientResponse
        End Function
        
        ''' <summary>
        ''' FindRecipientByUID message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_FindRecipientByUID(ByVal request As LORRORIA.ReferralNetWS.FindRecipientByUIDRequest) As LORRORIA.ReferralNetWS.FindRecipientByUIDResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.FindRecipientByUID
            Return MyBase.Channel.FindRecipientByUID(request)
        End Function
        
        ''' <summary>
        ''' The string goes into FindRecipientByUIDRequest1 unchanged, without trimming or
        ''' validation, and the RecipientResponse member comes back.
        ''' </summary>
        Public Function FindRecipientByUID(ByVal FindRecipientByUIDRequest1 As String) As LORRORIA.ReferralNetWS.RecipientResponse
            Dim inValue As LORRORIA.ReferralNetWS.FindRecipientByUIDRequest = New LORRORIA.ReferralNetWS.FindRecipientByUIDRequest()
            inValue.FindRecipientByUIDRequest1 = FindRecipientByUIDRequest1
            Dim retVal As LORRORIA.ReferralNetWS.FindRecipientByUIDResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).FindRecipientByUID(inValue)
            Return retVal.RecipientResponse
        End Function
        
        ''' <summary>
        ''' FindRecipientByEmail message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_FindRecipientByEmail(ByVal request As LORRORIA.ReferralNetWS.FindRecipientByEmailRequest) As LORRORIA.ReferralNetWS.FindRecipientByEmailResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.FindRecipientByEmail
            Return MyBase.Channel.FindRecipientByEmail(request)
        End Function
        
        ''' <summary>
        ''' Same shape as FindRecipientByUID, and both accept any string, so the compiler cannot
        ''' catch a call to the wrong search; only the wrapper type and the remote operation tell
        ''' them apart.
        ''' </summary>
        Public Function FindRecipientByEmail(ByVal FindRecipientByEmailRequest1 As String) As LORRORIA.ReferralNetWS.RecipientResponse
            Dim inValue As LORRORIA.ReferralNetWS.FindRecipientByEmailRequest = New LORRORIA.ReferralNetWS.FindRecipientByEmailRequest()
            inValue.FindRecipientByEmailRequest1 = FindRecipientByEmailRequest1
            Dim retVal As LORRORIA.ReferralNetWS.FindRecipientByEmailResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).FindRecipientByEmail(inValue)
            Return retVal.RecipientResponse
        End Function
        
        ''' <summary>
        ''' FindRecipientByCertificateEmail message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_FindRecipientByCertificateEmail(ByVal request As LORRORIA.ReferralNetWS.FindRecipientByCertificateEmailRequest) As LORRORIA.ReferralNetWS.FindRecipientByCertificateEmailResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.FindRecipientByCertificateEmail
            Return MyBase.Channel.FindRecipientByCertificateEmail(request)
        End Function
        
        ''' <summary>
        ''' Another string-to-RecipientResponse search, filling
        ''' FindRecipientByCertificateEmailRequest1.
        ''' </summary>
        Public Function FindRecipientByCertificateEmail(ByVal FindRecipientByCertificateEmailRequest1 As String) As LORRORIA.ReferralNetWS.RecipientResponse
            Dim inValue As LORRORIA.ReferralNetWS.FindRecipientByCertificateEmailRequest = New LORRORIA.ReferralNetWS.FindRecipientByCertificateEmailRequest()
            inValue.FindRecipientByCertificateEmailRequest1 = FindRecipientByCertificateEmailRequest1
            Dim retVal As LORRORIA.ReferralNetWS.FindRecipientByCertificateEmailResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).FindRecipientByCertificateEmail(inValue)
            Return retVal.RecipientResponse
        End Function
        
        ''' <summary>
        ''' RevokeDocumentSet message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RevokeDocumentSet(ByVal request As LORRORIA.ReferralNetWS.RevokeDocumentSetRequest) As LORRORIA.ReferralNetWS.RevokeDocumentSetResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RevokeDocumentSet
            Return MyBase.Channel.RevokeDocumentSet(request)
        End Function
        
        ''' <summary>
        ''' String in through RevokeDocumentSetRequest1, RegistryResponseType out through the
        ''' RegistryResponse member.
        ''' </summary>
        Public Function RevokeDocumentSet(ByVal RevokeDocumentSetRequest1 As String) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.RevokeDocumentSetRequest = New LORRORIA.ReferralNetWS.RevokeDocumentSetRequest()
            inValue.RevokeDocumentSetRequest1 = RevokeDocumentSetRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RevokeDocumentSetResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RevokeDocumentSet(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' Here the reply wrapper is RetrieveRecipientPublicKeysResponse1 and the unsuffixed name
        ''' is the body type, the reverse of the FindMember naming.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveRecipientPublicKeys(ByVal request As LORRORIA.ReferralNetWS.RetrieveRecipientPublicKeysRequest) As LORRORIA.ReferralNetWS.RetrieveRecipientPublicKeysResponse1 Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveRecipientPublicKeys
            Return MyBase.Channel.RetrieveRecipientPublicKeys(request)
        End Function
        
        ''' <summary>
        ''' Sends the string in RetrieveRecipientPublicKeysRequest1 and returns the
        ''' RetrieveRecipientPublicKeysResponse member of the reply, the body type.
        ''' </summary>
        Public Function RetrieveRecipientPublicKeys(ByVal RetrieveRecipientPublicKeysRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveRecipientPublicKeysResponse
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveRecipientPublicKeysRequest = New LORRORIA.ReferralNetWS.RetrieveRecipientPublicKeysRequest()
            inValue.RetrieveRecipientPublicKeysRequest1 = RetrieveRecipientPublicKeysRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveRecipientPublicKeysResponse1 = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveRecipientPublicKeys(inValue)
            Return retVal.RetrieveRecipientPublicKeysResponse
        End Function
        
        ''' <summary>
        ''' RetrieveMemberPublicKeys message form, with the same Response1 wrapper naming as the
        ''' recipient key lookup above.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveMemberPublicKeys(ByVal request As LORRORIA.ReferralNetWS.RetrieveMemberPublicKeysRequest) As LORRORIA.ReferralNetWS.RetrieveMemberPublicKeysResponse1 Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveMemberPublicKeys
            Return MyBase.Channel.RetrieveMemberPublicKeys(request)
        End Function
        
        ''' <summary>
        ''' Same flow as RetrieveRecipientPublicKeys but for the member operation; the two return
        ''' types have different names.
        ''' </summary>
        Public Function RetrieveMemberPublicKeys(ByVal RetrieveMemberPublicKeysRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveMemberPublicKeysResponse
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveMemberPublicKeysRequest = New LORRORIA.ReferralNetWS.RetrieveMemberPublicKeysRequest()
            inValue.RetrieveMemberPublicKeysRequest1 = RetrieveMemberPublicKeysRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveMemberPublicKeysResponse1 = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveMemberPublicKeys(inValue)
            Return retVal.RetrieveMemberPublicKeysResponse
        End Function
        
        ''' <summary>
        ''' MarkDocumentSetRead message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_MarkDocumentSetRead(ByVal request As LORRORIA.ReferralNetWS.MarkDocumentSetReadRequest) As LORRORIA.ReferralNetWS.MarkDocumentSetReadResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.MarkDocumentSetRead
            Return MyBase.Channel.MarkDocumentSetRead(request)
        End Function
        
        ''' <summary>
        ''' The parameter ends in 1 while the wrapper member, MarkDocumentSetRead, has neither a
        ''' suffix nor Request in its name; the string is stored there and RegistryResponse is
        ''' returned.
        ''' </summary>
        Public Function MarkDocumentSetRead(ByVal MarkDocumentSetRead1 As String) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.MarkDocumentSetReadRequest = New LORRORIA.ReferralNetWS.MarkDocumentSetReadRequest()
            inValue.MarkDocumentSetRead = MarkDocumentSetRead1
            Dim retVal As LORRORIA.ReferralNetWS.MarkDocumentSetReadResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).MarkDocumentSetRead(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' MarkDocumentSetReadFailure message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_MarkDocumentSetReadFailure(ByVal request As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureRequest) As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.MarkDocumentSetReadFailure
            Return MyBase.Channel.MarkDocumentSetReadFailure(request)
        End Function
        
        ''' <summary>
        ''' Same as MarkDocumentSetRead apart from the wrapper types and the remote operation; both
        ''' take one string.
        ''' </summary>
        Public Function MarkDocumentSetReadFailure(ByVal MarkDocumentSetReadFailure1 As String) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureRequest = New LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureRequest()
            inValue.MarkDocumentSetReadFailure = MarkDocumentSetReadFailure1
            Dim retVal As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).MarkDocumentSetReadFailure(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' MarkDocumentSetReadFailureEx message form; its request wrapper is
        ''' MarkDocumentSetReadFailureExRequest1.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_MarkDocumentSetReadFailureEx(ByVal request As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureExRequest1) As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureExResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.MarkDocumentSetReadFailureEx
            Return MyBase.Channel.MarkDocumentSetReadFailureEx(request)
        End Function
        
        ''' <summary>
        ''' Unlike MarkDocumentSetReadFailure, which takes only a string, this variant takes a
        ''' MarkDocumentSetReadFailureExRequest body object, while its result type is the same.
        ''' </summary>
        Public Function MarkDocumentSetReadFailureEx(ByVal MarkDocumentSetReadFailureExRequest As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureExRequest) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureExRequest1 = New LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureExRequest1()
            inValue.MarkDocumentSetReadFailureExRequest = MarkDocumentSetReadFailureExRequest
            Dim retVal As LORRORIA.ReferralNetWS.MarkDocumentSetReadFailureExResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).MarkDocumentSetReadFailureEx(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' MarkDocumentSetEvent message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_MarkDocumentSetEvent(ByVal request As LORRORIA.ReferralNetWS.MarkDocumentSetEventRequest1) As LORRORIA.ReferralNetWS.MarkDocumentSetEventResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.MarkDocumentSetEvent
            Return MyBase.Channel.MarkDocumentSetEvent(request)
        End Function
        
        ''' <summary>
        ''' The caller's MarkDocumentSetEventRequest goes into the MarkDocumentSetEventRequest1
        ''' wrapper, and the reply's RegistryResponse is returned.
        ''' </summary>
        Public Function MarkDocumentSetEvent(ByVal MarkDocumentSetEventRequest As LORRORIA.ReferralNetWS.MarkDocumentSetEventRequest) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.MarkDocumentSetEventRequest1 = New LORRORIA.ReferralNetWS.MarkDocumentSetEventRequest1()
            inValue.MarkDocumentSetEventRequest = MarkDocumentSetEventRequest
            Dim retVal As LORRORIA.ReferralNetWS.MarkDocumentSetEventResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).MarkDocumentSetEvent(inValue)
            Return retVal.RegistryResponse
        End Function
        
        ''' <summary>
        ''' RetrieveDocumentSetEvents message form; the reply wrapper is
        ''' RetrieveDocumentSetEventsResponse1.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveDocumentSetEvents(ByVal request As LORRORIA.ReferralNetWS.RetrieveDocumentSetEventsRequest) As LORRORIA.ReferralNetWS.RetrieveDocumentSetEventsResponse1 Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveDocumentSetEvents
            Return MyBase.Channel.RetrieveDocumentSetEvents(request)
        End Function
        
        ''' <summary>
        ''' The string goes into the wrapper member RetrieveDocumentSetEvents, and the unsuffixed
        ''' RetrieveDocumentSetEventsResponse body is returned.
        ''' </summary>
        Public Function RetrieveDocumentSetEvents(ByVal RetrieveDocumentSetEvents1 As String) As LORRORIA.ReferralNetWS.RetrieveDocumentSetEventsResponse
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveDocumentSetEventsRequest = New LORRORIA.ReferralNetWS.RetrieveDocumentSetEventsRequest()
            inValue.RetrieveDocumentSetEvents = RetrieveDocumentSetEvents1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveDocumentSetEventsResponse1 = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveDocumentSetEvents(inValue)
            Return retVal.RetrieveDocumentSetEventsResponse
        End Function
        
        ''' <summary>
        ''' RetrieveTemplateArchive message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveTemplateArchive(ByVal request As LORRORIA.ReferralNetWS.RetrieveTemplateArchiveRequest) As LORRORIA.ReferralNetWS.RetrieveTemplateArchiveResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveTemplateArchive
            Return MyBase.Channel.RetrieveTemplateArchive(request)
        End Function
        
        ''' <summary>
        ''' Returns a RetrieveTemplateArchiveResponseType taken from the
        ''' RetrieveTemplateArchiveResponse1 member of the reply wrapper.
        ''' </summary>
        Public Function RetrieveTemplateArchive(ByVal RetrieveTemplateArchiveRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveTemplateArchiveResponseType
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveTemplateArchiveRequest = New LORRORIA.ReferralNetWS.RetrieveTemplateArchiveRequest()
            inValue.RetrieveTemplateArchiveRequest1 = RetrieveTemplateArchiveRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveTemplateArchiveResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveTemplateArchive(inValue)
            Return retVal.RetrieveTemplateArchiveResponse1
        End Function
        
        ''' <summary>
        ''' RetrieveRecipientTemplates message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveRecipientTemplates(ByVal request As LORRORIA.ReferralNetWS.RetrieveRecipientTemplatesRequest) As LORRORIA.ReferralNetWS.RetrieveRecipientTemplatesResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveRecipientTemplates
            Return MyBase.Channel.RetrieveRecipientTemplates(request)
        End Function
        
        ''' <summary>
        ''' String in through RetrieveRecipientTemplatesRequest1; the
        ''' RetrieveRecipientTemplatesResponseType body comes back from the member ending in 1.
        ''' </summary>
        Public Function RetrieveRecipientTemplates(ByVal RetrieveRecipientTemplatesRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveRecipientTemplatesResponseType
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveRecipientTemplatesRequest = New LORRORIA.ReferralNetWS.RetrieveRecipientTemplatesRequest()
            inValue.RetrieveRecipientTemplatesRequest1 = RetrieveRecipientTemplatesRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveRecipientTemplatesResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveRecipientTemplates(inValue)
            Return retVal.RetrieveRecipientTemplatesResponse1
        End Function
        
        ''' <summary>
        ''' RetrieveTransforms message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_RetrieveTransforms(ByVal request As LORRORIA.ReferralNetWS.RetrieveTransformsRequest) As LORRORIA.ReferralNetWS.RetrieveTransformsResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveTransforms
            Return MyBase.Channel.RetrieveTransforms(request)
        End Function
        
        ''' <summary>
        ''' Same string-in pattern; the RetrieveTransformsResponseType body is read from
        ''' RetrieveTransformsResponse1.
        ''' </summary>
        Public Function RetrieveTransforms(ByVal RetrieveTransformsRequest1 As String) As LORRORIA.ReferralNetWS.RetrieveTransformsResponseType
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveTransformsRequest = New LORRORIA.ReferralNetWS.RetrieveTransformsRequest()
            inValue.RetrieveTransformsRequest1 = RetrieveTransformsRequest1
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveTransformsResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveTransforms(inValue)
            Return retVal.RetrieveTransformsResponse1
        End Function
        
        ''' <summary>
        ''' Both wrappers of TransformDocumentSet carry the 1 suffix, Request1 and Response1, so the
        ''' unsuffixed names are the body types on both sides.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_TransformDocumentSet(ByVal request As LORRORIA.ReferralNetWS.TransformDocumentSetRequest1) As LORRORIA.ReferralNetWS.TransformDocumentSetResponse1 Implements LORRORIA.ReferralNetWS.Referral_PortType.TransformDocumentSet
            Return MyBase.Channel.TransformDocumentSet(request)
        End Function
        
        ''' <summary>
        ''' Body in, body out: the caller's TransformDocumentSetRequest is placed in the wrapper and
        ''' the TransformDocumentSetResponse body is returned.
        ''' </summary>
        Public Function TransformDocumentSet(ByVal TransformDocumentSetRequest As LORRORIA.ReferralNetWS.TransformDocumentSetRequest) As LORRORIA.ReferralNetWS.TransformDocumentSetResponse
            Dim inValue As LORRORIA.ReferralNetWS.TransformDocumentSetRequest1 = New LORRORIA.ReferralNetWS.TransformDocumentSetRequest1()
            inValue.TransformDocumentSetRequest = TransformDocumentSetRequest
            Dim retVal As LORRORIA.ReferralNetWS.TransformDocumentSetResponse1 = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).TransformDocumentSet(inValue)
            Return retVal.TransformDocumentSetResponse
        End Function
        
        ''' <summary>
        ''' RetrieveClassifications keeps its plain name for the message form; its reply wrapper is
        ''' RetrieveClassificationsResponse1.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function RetrieveClassifications(ByVal request As LORRORIA.ReferralNetWS.RetrieveClassificationsRequest) As LORRORIA.ReferralNetWS.RetrieveClassificationsResponse1 Implements LORRORIA.ReferralNetWS.Referral_PortType.RetrieveClassifications
            Return MyBase.Channel.RetrieveClassifications(request)
        End Function
        
        ''' <summary>
        ''' Parameterless: sends an empty request and returns the RetrieveClassificationsResponse
        ''' body.
        ''' </summary>
        Public Function RetrieveClassifications() As LORRORIA.ReferralNetWS.RetrieveClassificationsResponse
            Dim inValue As LORRORIA.ReferralNetWS.RetrieveClassificationsRequest = New LORRORIA.ReferralNetWS.RetrieveClassificationsRequest()
            Dim retVal As LORRORIA.ReferralNetWS.RetrieveClassificationsResponse1 = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).RetrieveClassifications(inValue)
            Return retVal.RetrieveClassificationsResponse
        End Function
        
        ''' <summary>
        ''' FindRecipientNatural message form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_FindRecipientNatural(ByVal request As LORRORIA.ReferralNetWS.FindRecipientNaturalRequest) As LORRORIA.ReferralNetWS.FindRecipientNaturalResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.FindRecipientNatural
            Return MyBase.Channel.FindRecipientNatural(request)
        End Function
        
        ''' <summary>
        ''' String search returning RecipientResponse, like the other string-based FindRecipient
        ''' methods.
        ''' </summary>
        Public Function FindRecipientNatural(ByVal FindRecipientNaturalRequest1 As String) As LORRORIA.ReferralNetWS.RecipientResponse
            Dim inValue As LORRORIA.ReferralNetWS.FindRecipientNaturalRequest = New LORRORIA.ReferralNetWS.FindRecipientNaturalRequest()
            inValue.FindRecipientNaturalRequest1 = FindRecipientNaturalRequest1
            Dim retVal As LORRORIA.ReferralNetWS.FindRecipientNaturalResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).FindRecipientNatural(inValue)
            Return retVal.RecipientResponse
        End Function
        
        ''' <summary>
        ''' Invite message form; the request wrapper is InviteRequest1.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ReferralNetWS_Referral_PortType_Invite(ByVal request As LORRORIA.ReferralNetWS.InviteRequest1) As LORRORIA.ReferralNetWS.InviteResponse Implements LORRORIA.ReferralNetWS.Referral_PortType.Invite
            Return MyBase.Channel.Invite(request)
        End Function
        
        ''' <summary>
        ''' Takes an InviteRequest body and returns the RegistryResponse member of the reply.
        ''' </summary>
        Public Function Invite(ByVal InviteRequest As LORRORIA.ReferralNetWS.InviteRequest) As LORRORIA.ReferralNetWS.RegistryResponseType
            Dim inValue As LORRORIA.ReferralNetWS.InviteRequest1 = New LORRORIA.ReferralNetWS.InviteRequest1()
            inValue.InviteRequest = InviteRequest
            Dim retVal As LORRORIA.ReferralNetWS.InviteResponse = CType(Me,LORRORIA.ReferralNetWS.Referral_PortType).Invite(inValue)
            Return retVal.RegistryResponse
        End Function
    End Class
    
    ''' <summary>
    ''' Serialised by XmlSerializer under the given XML namespace. XmlSerializer writes enum members
    ''' by name, so ALL, AFTER, BEFORE, EQUAL and FROM are the values exchanged with the service and
    ''' renaming one breaks that exchange; the numbers matter only inside the program, for example
    ''' in casts or stored integers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Enum FilterType
        
        ''' <summary>
        ''' Zero, so a FilterType field that was never assigned reads as ALL.
        ''' </summary>
        ALL = 0
        
        AFTER = 1
        
        BEFORE = 2
        
        EQUAL = 3
        
        FROM = 4
    End Enum
    
    ''' <summary>
    ''' Follows the same XML naming rule as FilterType: the member names, not the numbers, are what
    ''' the service sees.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Enum FindType
        
        ''' <summary>
        ''' Zero, so a FindType field left unassigned reads as EMAIL rather than raising any error.
        ''' </summary>
        EMAIL = 0
        
        ID = 1
        
        NAME = 2
    End Enum
End Namespace
