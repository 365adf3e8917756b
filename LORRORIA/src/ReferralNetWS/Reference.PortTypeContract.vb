' Declares the client-side WCF contract for a SOAP referral service, plus two enums that travel in
' its XML messages. Each interface method stands for one remote operation. It takes a single
' request wrapper and returns a single response wrapper. The XmlSerializer turns those wrappers
' and their contents into the message body. A proxy or channel created for Referral_PortType sends
' each call with that method's Action, and the enum members appear on the wire as their member
' names. The interface holds no state, and no call order is enforced at this level.
Imports System
Imports System.Xml.Serialization

Namespace ReferralNetWS
    
    ''' <summary>
    ''' The contract Namespace sets the XML namespace of the service's operations and messages.
    ''' ConfigurationName is the contract value that an endpoint entry in the application config
    ''' must name to bind to this interface. Changing either one breaks the match with the config or
    ''' with the service's WSDL.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="urn:global-health:referralnet", ConfigurationName:="ReferralNetWS.Referral_PortType")>  _
    Public Interface Referral_PortType
        
        ''' <summary>
        ''' Every operation here uses the same three attributes. Action is the SOAP action string
        ''' that WCF uses to route the request to this method. ReplyAction "*" means the reply is
        ''' not checked against one particular action. XmlSerializerFormat selects XmlSerializer
        ''' over DataContractSerializer, so the Xml* attributes on the wrapper types decide the
        ''' element names. ServiceKnownType registers RegistryRequestType so that the serializer can
        ''' write or read it where a more general type is declared.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveVersion", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveVersion(ByVal request As RetrieveVersionRequest) As RetrieveVersionResponse
        
        ''' <summary>
        ''' The parameter and return types are message wrappers, not plain values. Callers build the
        ''' wrapper and read fields from the returned one, and the wrapper types' names must be used
        ''' exactly as they stand.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/ListDocumentSets", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function ListDocumentSets(ByVal request As ListDocumentSetsRequest1) As ListDocumentSetsResponse
        
        ''' <summary>
        ''' Routing depends on the Action string, not the method name. That is why the method name
        ''' can drop the hyphen found in the action. Changing the action text makes the service
        ''' reject or misroute the call, even if the method name stays the same.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/ProvideAndRegisterDocumentSet-b", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function ProvideAndRegisterDocumentSetb(ByVal request As ProvideAndRegisterDocumentSetbRequest) As ProvideAndRegisterDocumentSetbResponse
        
        ''' <summary>
        ''' RetrieveDocumentSet and RetrieveDocumentSetMeta below have separate actions and separate
        ''' wrapper types. Each is an independent operation, and neither one calls the other.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveDocumentSet", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveDocumentSet(ByVal request As RetrieveDocumentSetRequest) As RetrieveDocumentSetResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveDocumentSetMeta", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveDocumentSetMeta(ByVal request As RetrieveDocumentSetMetaRequest) As RetrieveDocumentSetMetaResponse
        
        ''' <summary>
        ''' DeleteDocumentSet and RevokeDocumentSet are separate operations with their own actions.
        ''' A client picks one by calling that method, since nothing here links the two.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/DeleteDocumentSet", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function DeleteDocumentSet(ByVal request As DeleteDocumentSetRequest) As DeleteDocumentSetResponse
        
        ''' <summary>
        ''' FindMember and ValidateMember are independent calls. Nothing in the contract requires a
        ''' find before a validate, so any ordering is up to the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/FindMember", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function FindMember(ByVal request As FindMemberRequest) As FindMemberResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/ValidateMember", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function ValidateMember(ByVal request As ValidateMemberRequest) As ValidateMemberResponse
        
        ''' <summary>
        ''' The FindRecipientBy operations each look up by a different key and each have their own
        ''' request and response wrappers. A result type from one cannot be passed to another
        ''' without copying fields.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/FindRecipientByName", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function FindRecipientByName(ByVal request As FindRecipientByNameRequest1) As FindRecipientByNameResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/FindRecipientByUID", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function FindRecipientByUID(ByVal request As FindRecipientByUIDRequest) As FindRecipientByUIDResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/FindRecipientByEmail", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function FindRecipientByEmail(ByVal request As FindRecipientByEmailRequest) As FindRecipientByEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/FindRecipientByCertificateEmail", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function FindRecipientByCertificateEmail(ByVal request As FindRecipientByCertificateEmailRequest) As FindRecipientByCertificateEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RevokeDocumentSet", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RevokeDocumentSet(ByVal request As RevokeDocumentSetRequest) As RevokeDocumentSetResponse
        
        ''' <summary>
        ''' This return type and several others carry a numeric suffix. Use them as named, because
        ''' the suffix distinguishes the wrapper from other types with a similar name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveRecipientPublicKeys", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveRecipientPublicKeys(ByVal request As RetrieveRecipientPublicKeysRequest) As RetrieveRecipientPublicKeysResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveMemberPublicKeys", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveMemberPublicKeys(ByVal request As RetrieveMemberPublicKeysRequest) As RetrieveMemberPublicKeysResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/MarkDocumentSetRead", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function MarkDocumentSetRead(ByVal request As MarkDocumentSetReadRequest) As MarkDocumentSetReadResponse
        
        ''' <summary>
        ''' MarkDocumentSetReadFailure and MarkDocumentSetReadFailureEx are two distinct operations
        ''' with different actions and request types. Choosing between them means choosing which
        ''' wrapper to fill in.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/MarkDocumentSetReadFailure", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function MarkDocumentSetReadFailure(ByVal request As MarkDocumentSetReadFailureRequest) As MarkDocumentSetReadFailureResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/MarkDocumentSetReadFailureEx", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function MarkDocumentSetReadFailureEx(ByVal request As MarkDocumentSetReadFailureExRequest1) As MarkDocumentSetReadFailureExResponse
        
        ''' <summary>
        ''' MarkDocumentSetEvent sends an event, and RetrieveDocumentSetEvents reads events back.
        ''' They are separate calls with no shared state in the client.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/MarkDocumentSetEvent", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function MarkDocumentSetEvent(ByVal request As MarkDocumentSetEventRequest1) As MarkDocumentSetEventResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveDocumentSetEvents", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveDocumentSetEvents(ByVal request As RetrieveDocumentSetEventsRequest) As RetrieveDocumentSetEventsResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveTemplateArchive", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveTemplateArchive(ByVal request As RetrieveTemplateArchiveRequest) As RetrieveTemplateArchiveResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveRecipientTemplates", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveRecipientTemplates(ByVal request As RetrieveRecipientTemplatesRequest) As RetrieveRecipientTemplatesResponse
        
        ''' <summary>
        ''' RetrieveTransforms and TransformDocumentSet are separate operations. The contract does
        ''' not require calling one before the other.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveTransforms", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveTransforms(ByVal request As RetrieveTransformsRequest) As RetrieveTransformsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/TransformDocumentSet", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function TransformDocumentSet(ByVal request As TransformDocumentSetRequest1) As TransformDocumentSetResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/RetrieveClassifications", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function RetrieveClassifications(ByVal request As RetrieveClassificationsRequest) As RetrieveClassificationsResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/FindRecipientNatural", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function FindRecipientNatural(ByVal request As FindRecipientNaturalRequest) As FindRecipientNaturalResponse
        
        ''' <summary>
        ''' Invite is the last operation. Any new operation needs the same attribute set to be
        ''' serialized and routed the same way as the rest.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:global-health:referralnet/Invite", ReplyAction:="*"), System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RegistryRequestType))>  _
        Function Invite(ByVal request As InviteRequest1) As InviteResponse
    End Interface
    
    ''' <summary>
    ''' AnonymousType True maps this enum to an inline simple type in the schema rather than a named
    ''' one. Its namespace differs from the service's own namespace, so that namespace must be kept
    ''' for the values to bind.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440")>  _
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Enum RegistryTypeConformanceProfile
        
        ''' <summary>
        ''' XmlSerializer writes and reads each member as its exact name text, so registryFull
        ''' appears on the wire as registryFull. Renaming a member changes the XML it produces. Text
        ''' outside these members makes deserialization fail instead of yielding a default value.
        ''' </summary>
        registryFull
        
        registryLite
    End Enum
    
    ''' <summary>
    ''' StatusType lives in the service's own namespace. It is serialized by member name in the same
    ''' way, so NORMAL, STOP and WARNING are the only text values that deserialize.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Enum StatusType
        
        NORMAL
        
        ''' <summary>
        ''' The brackets are needed because Stop is a Visual Basic keyword. The serialized value is
        ''' still the plain text STOP.
        ''' </summary>
        [STOP]
        
        WARNING
    End Enum
    
End Namespace
