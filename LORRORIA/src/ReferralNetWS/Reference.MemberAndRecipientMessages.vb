' Defines the SOAP messages for the ReferralNetWS operations: member find and validate, recipient
' lookup by name, UID, email and certificate email, document-set revocation, and public-key
' retrieval. Each operation has an unwrapped message-contract class whose public fields become the
' SOAP body elements. Those fields hold either a plain string or an XML-serializable payload
' class. Payload classes keep values in private fields behind properties. Every setter stores the
' value and then calls RaisePropertyChanged, which fires PropertyChanged only when listeners
' exist. The UID, email and certificate-email lookups return the same RecipientResponse shape, and
' each key-retrieval response pairs a registry status with repeated Certificate elements.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace ReferralNetWS
    
    ''' <summary>
    ''' Payload for a member search, marked anonymous so XmlSerializer gives it no named schema type
    ''' of its own. Filter is written before Value because of their Order settings. XmlSerializer
    ''' rejects a class where only some element members carry Order, so any element member added
    ''' here needs an Order value too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class FindRequestType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Seeded to EMAIL by the constructor, so a request that sets only Value still states an
        ''' explicit filter in the XML it produces.
        ''' </summary>
        Private filterField As FindType
        
        ''' <summary>
        ''' Search text that goes with Filter. When it is Nothing, XmlSerializer leaves the Value
        ''' element out rather than writing an empty one.
        ''' </summary>
        Private valueField As String
        
        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor to create the object while reading.
        ''' Because it also sets the default filter, incoming XML with no Filter element
        ''' deserializes as EMAIL.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.filterField = FindType.EMAIL
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Filter() As FindType
            Get
                Return Me.filterField
            End Get
            Set
                ' The field is assigned before notifying, so a handler that reads Filter inside
                ' PropertyChanged sees the new value. The event fires even when the same value is
                ' assigned again.
                Me.filterField = value
                Me.RaisePropertyChanged("Filter")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Uses the same assign-then-notify order as Filter. The string is stored exactly
                ' as given, with no trimming, case change or validation.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers added here are stored by VB in the hidden PropertyChangedEvent field, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Central notifier that every property setter in this class calls with its own property
        ''' name as a literal string. A renamed property must have its string renamed too, or
        ''' listeners get the old name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local first. If a handler is removed on another thread
            ' between the Nothing test and the call, the local copy is still valid, so the call
            ' cannot fail on a null delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the event is skipped entirely, so a setter costs only the field
            ' write.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindMemberRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public FindRequestType As FindRequestType
        
        ''' <summary>
        ''' IsWrapped false makes WCF write the FindRequestType field straight into the SOAP body,
        ''' with no wrapper element named after this class. No Name is given, so the body element
        ''' takes the field's name. The parameterless constructor lets the framework build the
        ''' message when reading it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor for building an outgoing call. It stores the payload reference
        ''' as given, with no check for Nothing.
        ''' </summary>
        Public Sub New(ByVal FindRequestType As FindRequestType)
            MyBase.New
            Me.FindRequestType = FindRequestType
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindMemberResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Name:="FindMemberResponse", Order:=0)>  _
        Public FindMemberResponse1 As FindMemberResponseType
        
        ''' <summary>
        ''' The Name setting maps the field FindMemberResponse1 to a body element called
        ''' FindMemberResponse, so the field keeps an identifier distinct from this class. Renaming
        ''' the field leaves the XML unchanged; changing Name changes the wire element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an already built FindMemberResponseType for the response body without copying it.
        ''' </summary>
        Public Sub New(ByVal FindMemberResponse1 As FindMemberResponseType)
            MyBase.New
            Me.FindMemberResponse1 = FindMemberResponse1
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ValidateMemberRequest
        
        ''' <summary>
        ''' Declares no body members, so the request carries no body content. The operation is
        ''' identified by the message contract it belongs to, not by any data here.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ValidateMemberResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        ''' <summary>
        ''' The single body part is a RegistryResponseType placed in the ebXML registry-services
        ''' namespace, not the namespace the other payload classes use. A reader must match that
        ''' namespace to find it in the body.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given status object as the body part. Passing Nothing is not checked here.
        ''' </summary>
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class FindRecipientByNameRequest
        Inherits PersonNameType
        
        ''' <summary>
        ''' Extends PersonNameType, so the person-name elements and RaisePropertyChanged come from
        ''' the base class, and this class declares no event of its own. XmlSerializer writes the
        ''' base-class elements before Organisation, specialty and location.
        ''' </summary>
        Private organisationField As String
        
        ''' <summary>
        ''' specialty and location keep lowercase property names. XmlSerializer uses property names
        ''' verbatim as element names, so renaming either changes the wire format.
        ''' </summary>
        Private specialtyField As String
        
        ''' <summary>
        ''' Optional address element. When it is Nothing, XmlSerializer omits it from the request.
        ''' </summary>
        Private locationField As PostalAddressType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Organisation() As String
            Get
                Return Me.organisationField
            End Get
            Set
                ' Notifies through the RaisePropertyChanged inherited from PersonNameType.
                ' Subscribers therefore attach to whatever event that base class raises.
                Me.organisationField = value
                Me.RaisePropertyChanged("Organisation")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property specialty() As String
            Get
                Return Me.specialtyField
            End Get
            Set
                Me.specialtyField = value
                ' The string passed must match the property name exactly, including its lowercase
                ' first letter, for listeners that compare names.
                Me.RaisePropertyChanged("specialty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property location() As PostalAddressType
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
                ' Only replacing the whole address raises a notification here. Edits made to the
                ' assigned address object afterwards do not pass through this setter.
                Me.RaisePropertyChanged("location")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RecipientResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Status part of a recipient lookup. It is written first and in the registry-services
        ''' namespace, while Recipient stays in this type's own namespace.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' Matching recipients. The XmlElement mapping writes one Recipient element per array item
        ''' directly under the response, with no enclosing list element, and a Nothing or empty
        ''' array writes none.
        ''' </summary>
        Private recipientField() As RecipientType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public Property RegistryResponse() As RegistryResponseType
            Get
                Return Me.registryResponseField
            End Get
            Set
                ' Assigns and then notifies, like every setter in these payload classes. A Nothing
                ' status is accepted without complaint.
                Me.registryResponseField = value
                Me.RaisePropertyChanged("RegistryResponse")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Recipient", Order:=1)>  _
        Public Property Recipient() As RecipientType()
            Get
                Return Me.recipientField
            End Get
            Set
                ' The array is kept by reference. Editing its items later changes this response
                ' without raising PropertyChanged; only assigning a different array notifies.
                Me.recipientField = value
                Me.RaisePropertyChanged("Recipient")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Uses the same snapshot-then-test guard as FindRequestType. Each of these payload
            ' classes inherits straight from Object, so each carries its own copy of the notifier.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByNameRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public FindRecipientByNameRequest As FindRecipientByNameRequest
        
        ''' <summary>
        ''' The "1" suffix keeps this wrapper apart from the payload type
        ''' FindRecipientByNameRequest. With IsWrapped false the body element takes the field's
        ''' name, so the element sent is FindRecipientByNameRequest.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Places a built name query into the body. The query object is stored by reference, so
        ''' later edits to it before sending are included.
        ''' </summary>
        Public Sub New(ByVal FindRecipientByNameRequest As FindRecipientByNameRequest)
            MyBase.New
            Me.FindRecipientByNameRequest = FindRecipientByNameRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByNameResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RecipientResponse As RecipientResponse
        
        ''' <summary>
        ''' The body element is named RecipientResponse after the field. The UID, email and
        ''' certificate-email lookups return the same element shape, so one piece of result handling
        ''' can read all four.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the result object as the single body part, unchanged.
        ''' </summary>
        Public Sub New(ByVal RecipientResponse As RecipientResponse)
            MyBase.New
            Me.RecipientResponse = RecipientResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByUIDRequest
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI"),  _
         System.ServiceModel.MessageBodyMemberAttribute(Name:="FindRecipientByUIDRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public FindRecipientByUIDRequest1 As String
        
        ''' <summary>
        ''' The whole request is one string body element. Name restores the element name
        ''' FindRecipientByUIDRequest for the suffixed field. DataType anyURI declares the element
        ''' as xs:anyURI, but the value is still a String with no format check in this class.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the identifier string. An empty string or Nothing is stored as given.
        ''' </summary>
        Public Sub New(ByVal FindRecipientByUIDRequest1 As String)
            MyBase.New
            Me.FindRecipientByUIDRequest1 = FindRecipientByUIDRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByUIDResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RecipientResponse As RecipientResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps a RecipientResponse for the UID lookup's reply body, exactly as the name lookup
        ''' does.
        ''' </summary>
        Public Sub New(ByVal RecipientResponse As RecipientResponse)
            MyBase.New
            Me.RecipientResponse = RecipientResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByEmailRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="FindRecipientByEmailRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public FindRecipientByEmailRequest1 As String
        
        ''' <summary>
        ''' Unlike the UID request, this string has no anyURI DataType, so it is treated as a plain
        ''' string element. Name keeps the element called FindRecipientByEmailRequest despite the
        ''' field's suffix.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the address text as given. Nothing here validates or normalises it before it is
        ''' written into the body.
        ''' </summary>
        Public Sub New(ByVal FindRecipientByEmailRequest1 As String)
            MyBase.New
            Me.FindRecipientByEmailRequest1 = FindRecipientByEmailRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByEmailResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RecipientResponse As RecipientResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given response reference. The wrapper adds nothing beyond placing it in the
        ''' body.
        ''' </summary>
        Public Sub New(ByVal RecipientResponse As RecipientResponse)
            MyBase.New
            Me.RecipientResponse = RecipientResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByCertificateEmailRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="FindRecipientByCertificateEmailRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public FindRecipientByCertificateEmailRequest1 As String
        
        ''' <summary>
        ''' Has the same single-string body as the email lookup. The two differ only in the element
        ''' name, which Name fixes as FindRecipientByCertificateEmailRequest.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The string is passed through unchanged into the body field.
        ''' </summary>
        Public Sub New(ByVal FindRecipientByCertificateEmailRequest1 As String)
            MyBase.New
            Me.FindRecipientByCertificateEmailRequest1 = FindRecipientByCertificateEmailRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientByCertificateEmailResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RecipientResponse As RecipientResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Reuses RecipientResponse, so certificate-email results carry the same status and
        ''' repeated Recipient elements as the other lookups.
        ''' </summary>
        Public Sub New(ByVal RecipientResponse As RecipientResponse)
            MyBase.New
            Me.RecipientResponse = RecipientResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RevokeDocumentSetRequest
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI"),  _
         System.ServiceModel.MessageBodyMemberAttribute(Name:="RevokeDocumentSetRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RevokeDocumentSetRequest1 As String
        
        ''' <summary>
        ''' Identifies the document set by a single anyURI-typed string element. The suffixed field
        ''' and the Name setting work as in the UID request.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the identifier as given. Nothing checks that it is a well-formed URI.
        ''' </summary>
        Public Sub New(ByVal RevokeDocumentSetRequest1 As String)
            MyBase.New
            Me.RevokeDocumentSetRequest1 = RevokeDocumentSetRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RevokeDocumentSetResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        ''' <summary>
        ''' The reply is only a registry status in the registry-services namespace, the same shape
        ''' as ValidateMemberResponse. Success or failure must therefore be read from that status
        ''' alone.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveRecipientPublicKeysResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Status of the key lookup, written first (Order 0) and in the registry-services namespace
        ''' rather than this type's namespace.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' Holds one entry per returned certificate, each written as its own Certificate element
        ''' after the status. An empty or Nothing array yields a response carrying only the status.
        ''' </summary>
        Private certificateField() As RetrieveRecipientPublicKeysResponseCertificate
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public Property RegistryResponse() As RegistryResponseType
            Get
                Return Me.registryResponseField
            End Get
            Set
                Me.registryResponseField = value
                Me.RaisePropertyChanged("RegistryResponse")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Certificate", Order:=1)>  _
        Public Property Certificate() As RetrieveRecipientPublicKeysResponseCertificate()
            Get
                Return Me.certificateField
            End Get
            Set
                ' Only replacing the array raises PropertyChanged. Writes into its slots go
                ' unnoticed by listeners.
                Me.certificateField = value
                Me.RaisePropertyChanged("Certificate")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveRecipientPublicKeysResponseCertificate
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Written as an XML attribute on each Certificate element, while the bytes in Value form
        ''' that element's text content.
        ''' </summary>
        Private issuerField As String
        
        ''' <summary>
        ''' Each usage flag pairs a value field with a Specified field. The value alone cannot tell
        ''' an absent attribute from an explicit False.
        ''' </summary>
        Private digitalSignatureField As Boolean
        
        ''' <summary>
        ''' XmlSerializer reads this flag to decide whether to write the digitalSignature attribute,
        ''' and sets it to True when it reads that attribute. For example, digitalSignature = True
        ''' with this still False writes no attribute, so the receiver sees False.
        ''' </summary>
        Private digitalSignatureFieldSpecified As Boolean
        
        Private nonRepudiationField As Boolean
        
        Private nonRepudiationFieldSpecified As Boolean
        
        Private keyEnciphermentField As Boolean
        
        Private keyEnciphermentFieldSpecified As Boolean
        
        Private dataEnciphermentField As Boolean
        
        Private dataEnciphermentFieldSpecified As Boolean
        
        Private keyAgreementField As Boolean
        
        Private keyAgreementFieldSpecified As Boolean
        
        Private keyCertSignField As Boolean
        
        Private keyCertSignFieldSpecified As Boolean
        
        Private cRLSignField As Boolean
        
        Private cRLSignFieldSpecified As Boolean
        
        Private encipherOnlyField As Boolean
        
        Private encipherOnlyFieldSpecified As Boolean
        
        Private decipherOnlyField As Boolean
        
        ''' <summary>
        ''' All nine usage flags follow this pairing. A new flag needs both fields plus a Specified
        ''' property marked XmlIgnore, named as the flag followed by Specified, or XmlSerializer
        ''' will not link them.
        ''' </summary>
        Private decipherOnlyFieldSpecified As Boolean
        
        ''' <summary>
        ''' Raw certificate bytes, written as base64 text inside the Certificate element. When it is
        ''' Nothing, no text is written.
        ''' </summary>
        Private valueField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property issuer() As String
            Get
                Return Me.issuerField
            End Get
            Set
                Me.issuerField = value
                ' Notification uses the lowercase name issuer, which is also the attribute name
                ' written to the XML.
                Me.RaisePropertyChanged("issuer")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property digitalSignature() As Boolean
            Get
                Return Me.digitalSignatureField
            End Get
            Set
                ' Setting this does not touch digitalSignatureSpecified. Callers must set both for
                ' the attribute to appear in the output.
                Me.digitalSignatureField = value
                Me.RaisePropertyChanged("digitalSignature")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property digitalSignatureSpecified() As Boolean
            Get
                ' XmlIgnore keeps this helper out of the XML itself, while XmlSerializer still
                ' consults it by name to decide whether digitalSignature is written.
                Return Me.digitalSignatureFieldSpecified
            End Get
            Set
                ' Notifies separately from the value, so a caller setting both the flag and its
                ' Specified partner triggers two PropertyChanged events.
                Me.digitalSignatureFieldSpecified = value
                Me.RaisePropertyChanged("digitalSignatureSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property nonRepudiation() As Boolean
            Get
                Return Me.nonRepudiationField
            End Get
            Set
                Me.nonRepudiationField = value
                Me.RaisePropertyChanged("nonRepudiation")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nonRepudiationSpecified() As Boolean
            Get
                Return Me.nonRepudiationFieldSpecified
            End Get
            Set
                ' After reading XML with no nonRepudiation attribute, this stays False. That is
                ' how a consumer tells an unstated flag from one stated as false.
                Me.nonRepudiationFieldSpecified = value
                Me.RaisePropertyChanged("nonRepudiationSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property keyEncipherment() As Boolean
            Get
                Return Me.keyEnciphermentField
            End Get
            Set
                Me.keyEnciphermentField = value
                Me.RaisePropertyChanged("keyEncipherment")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property keyEnciphermentSpecified() As Boolean
            Get
                Return Me.keyEnciphermentFieldSpecified
            End Get
            Set
                ' Clearing this before serializing drops keyEncipherment from the output even if
                ' its value is True.
                Me.keyEnciphermentFieldSpecified = value
                Me.RaisePropertyChanged("keyEnciphermentSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property dataEncipherment() As Boolean
            Get
                Return Me.dataEnciphermentField
            End Get
            Set
                Me.dataEnciphermentField = value
                Me.RaisePropertyChanged("dataEncipherment")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataEnciphermentSpecified() As Boolean
            Get
                Return Me.dataEnciphermentFieldSpecified
            End Get
            Set
                ' Defaults to False, so a freshly constructed certificate writes none of the usage
                ' attributes until each Specified flag is set.
                Me.dataEnciphermentFieldSpecified = value
                Me.RaisePropertyChanged("dataEnciphermentSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property keyAgreement() As Boolean
            Get
                Return Me.keyAgreementField
            End Get
            Set
                Me.keyAgreementField = value
                Me.RaisePropertyChanged("keyAgreement")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property keyAgreementSpecified() As Boolean
            Get
                Return Me.keyAgreementFieldSpecified
            End Get
            Set
                Me.keyAgreementFieldSpecified = value
                Me.RaisePropertyChanged("keyAgreementSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property keyCertSign() As Boolean
            Get
                Return Me.keyCertSignField
            End Get
            Set
                Me.keyCertSignField = value
                Me.RaisePropertyChanged("keyCertSign")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property keyCertSignSpecified() As Boolean
            Get
                Return Me.keyCertSignFieldSpecified
            End Get
            Set
                Me.keyCertSignFieldSpecified = value
                Me.RaisePropertyChanged("keyCertSignSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property cRLSign() As Boolean
            Get
                Return Me.cRLSignField
            End Get
            Set
                ' The property keeps the mixed-case spelling cRLSign, which is exactly the
                ' attribute name read from and written to the XML.
                Me.cRLSignField = value
                Me.RaisePropertyChanged("cRLSign")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cRLSignSpecified() As Boolean
            Get
                Return Me.cRLSignFieldSpecified
            End Get
            Set
                Me.cRLSignFieldSpecified = value
                Me.RaisePropertyChanged("cRLSignSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property encipherOnly() As Boolean
            Get
                Return Me.encipherOnlyField
            End Get
            Set
                Me.encipherOnlyField = value
                Me.RaisePropertyChanged("encipherOnly")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property encipherOnlySpecified() As Boolean
            Get
                Return Me.encipherOnlyFieldSpecified
            End Get
            Set
                Me.encipherOnlyFieldSpecified = value
                Me.RaisePropertyChanged("encipherOnlySpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property decipherOnly() As Boolean
            Get
                Return Me.decipherOnlyField
            End Get
            Set
                Me.decipherOnlyField = value
                Me.RaisePropertyChanged("decipherOnly")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property decipherOnlySpecified() As Boolean
            Get
                Return Me.decipherOnlyFieldSpecified
            End Get
            Set
                ' Same pairing as the other flags: decipherOnly is written only while this is
                ' True.
                Me.decipherOnlyFieldSpecified = value
                Me.RaisePropertyChanged("decipherOnlySpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set
                ' The array reference is stored, not copied. Altering its bytes afterwards changes
                ' what gets serialized, with no notification.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveRecipientPublicKeysRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveRecipientPublicKeysRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveRecipientPublicKeysRequest1 As String
        
        ''' <summary>
        ''' A single string body element is the only input the recipient key lookup takes. As with
        ''' the email lookup, it has no anyURI DataType.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the lookup string as given.
        ''' </summary>
        Public Sub New(ByVal RetrieveRecipientPublicKeysRequest1 As String)
            MyBase.New
            Me.RetrieveRecipientPublicKeysRequest1 = RetrieveRecipientPublicKeysRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveRecipientPublicKeysResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveRecipientPublicKeysResponse As RetrieveRecipientPublicKeysResponse
        
        ''' <summary>
        ''' The "1" suffix separates this wrapper from the payload class of the same base name. The
        ''' body element is named RetrieveRecipientPublicKeysResponse, after the field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Places a built key-lookup result into the reply body by reference.
        ''' </summary>
        Public Sub New(ByVal RetrieveRecipientPublicKeysResponse As RetrieveRecipientPublicKeysResponse)
            MyBase.New
            Me.RetrieveRecipientPublicKeysResponse = RetrieveRecipientPublicKeysResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveMemberPublicKeysResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Matches RetrieveRecipientPublicKeysResponse field for field, but its Certificate items
        ''' are RetrieveMemberPublicKeysResponseCertificate. Code handling both replies cannot share
        ''' one certificate type.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' The repeated Certificate elements follow the status element because of Order 1. A
        ''' Nothing array emits no Certificate elements.
        ''' </summary>
        Private certificateField() As RetrieveMemberPublicKeysResponseCertificate
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public Property RegistryResponse() As RegistryResponseType
            Get
                Return Me.registryResponseField
            End Get
            Set
                Me.registryResponseField = value
                Me.RaisePropertyChanged("RegistryResponse")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Certificate", Order:=1)>  _
        Public Property Certificate() As RetrieveMemberPublicKeysResponseCertificate()
            Get
                Return Me.certificateField
            End Get
            Set
                ' As in the recipient version, only assigning a new array raises PropertyChanged.
                Me.certificateField = value
                Me.RaisePropertyChanged("Certificate")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Uses the same local-copy guard as the other payload classes, so a concurrent
            ' unsubscribe cannot cause a call through Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
