' Defines the SOAP message shapes for four referral service operations: transforming a document
' set, retrieving classifications, finding a recipient from a single string, and sending an
' invitation. It works in two layers. XML-serializable data classes in the
' urn:global-health:referralnet namespace carry the element content, and every property setter
' raises PropertyChanged. Unwrapped message-contract classes hold exactly one body member, which
' is one of those data objects, a plain string or a registry response. A caller builds the data
' object and passes it to the matching contract's one-argument constructor for the channel to
' serialize; a response is read back through the contract's public field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace ReferralNetWS
    
    ''' <summary>
    ''' AnonymousType:=true means this type has no named schema type of its own, so the element name
    ''' on the wire comes from the member holding it, here the body member of
    ''' TransformDocumentSetRequest1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class TransformDocumentSetRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private transformUIDField As String
        
        Private provideAndRegisterDocumentSetRequestField As ProvideAndRegisterDocumentSetRequestType
        
        ''' <summary>
        ''' Order values fix element sequence, so transformUID is written before
        ''' ProvideAndRegisterDocumentSetRequest. Once one serialized member of a type carries
        ''' Order, XmlSerializer requires all of them to carry it, so a new property needs Order:=2
        ''' or the serializer will fail to build.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI", Order:=0)>  _
        Public Property transformUID() As String
            Get
                Return Me.transformUIDField
            End Get
            Set
                Me.transformUIDField = value
                ' The event is raised after assignment, so handlers read the new value; it fires
                ' even when the new value equals the old one.
                Me.RaisePropertyChanged("transformUID")
            End Set
        End Property
        
        ''' <summary>
        ''' This child element is qualified with the XDS.b namespace rather than the parent's
        ''' referralnet namespace, so a reader matching on the parent namespace alone will not find
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:ihe:iti:xds-b:2007", Order:=1)>  _
        Public Property ProvideAndRegisterDocumentSetRequest() As ProvideAndRegisterDocumentSetRequestType
            Get
                Return Me.provideAndRegisterDocumentSetRequestField
            End Get
            Set
                Me.provideAndRegisterDocumentSetRequestField = value
                Me.RaisePropertyChanged("ProvideAndRegisterDocumentSetRequest")
            End Set
        End Property
        
        ''' <summary>
        ''' VB's RaiseEvent does nothing when no handler is attached, so setters are safe to call
        ''' before anyone subscribes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can announce changes to properties it adds, using the same
        ''' event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The response pairs the registry status with a document set of the same type the request
    ''' carries, under the same element names and namespaces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class TransformDocumentSetResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private registryResponseField As RegistryResponseType
        
        Private provideAndRegisterDocumentSetRequestField As ProvideAndRegisterDocumentSetRequestType
        
        ''' <summary>
        ''' RegistryResponse lives in the ebXML registry services namespace, unlike this class's own
        ''' namespace.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:ihe:iti:xds-b:2007", Order:=1)>  _
        Public Property ProvideAndRegisterDocumentSetRequest() As ProvideAndRegisterDocumentSetRequestType
            Get
                Return Me.provideAndRegisterDocumentSetRequestField
            End Get
            Set
                Me.provideAndRegisterDocumentSetRequestField = value
                Me.RaisePropertyChanged("ProvideAndRegisterDocumentSetRequest")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped:=false puts no operation wrapper element around the body, so the
    ''' TransformDocumentSetRequest element is the direct child of the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class TransformDocumentSetRequest1
        
        ''' <summary>
        ''' The namespace here must match the data class's XmlType namespace for the body element to
        ''' be recognized on both ends.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public TransformDocumentSetRequest As TransformDocumentSetRequest
        
        ''' <summary>
        ''' The parameterless constructor lets the channel create an instance before filling the
        ''' field during deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter shares the field's name, so Me. is what assigns the field instead of the
        ''' parameter to itself.
        ''' </summary>
        Public Sub New(ByVal TransformDocumentSetRequest As TransformDocumentSetRequest)
            MyBase.New
            Me.TransformDocumentSetRequest = TransformDocumentSetRequest
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class TransformDocumentSetResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public TransformDocumentSetResponse As TransformDocumentSetResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal TransformDocumentSetResponse As TransformDocumentSetResponse)
            MyBase.New
            Me.TransformDocumentSetResponse = TransformDocumentSetResponse
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveClassificationsResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' A null array and an empty array both mean no classifications on the wire; callers should
        ''' handle null.
        ''' </summary>
        Private classificationField() As LiteClassificationType
        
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
        
        ''' <summary>
        ''' Naming the element on an array property makes each item a repeated Classification
        ''' element directly inside the parent, with no container element. A null or empty array
        ''' writes no Classification elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Classification", Order:=1)>  _
        Public Property Classification() As LiteClassificationType()
            Get
                Return Me.classificationField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged; changing an item in place
                ' raises nothing.
                Me.classificationField = value
                Me.RaisePropertyChanged("Classification")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The request contract has no body members, so the operation is sent with an empty SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveClassificationsRequest
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Same unwrapped pattern as the transform contracts, with the data object as the single body
    ''' member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveClassificationsResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveClassificationsResponse As RetrieveClassificationsResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveClassificationsResponse As RetrieveClassificationsResponse)
            MyBase.New
            Me.RetrieveClassificationsResponse = RetrieveClassificationsResponse
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientNaturalRequest
        
        ''' <summary>
        ''' Name:= restores the element name FindRecipientNaturalRequest, because the field needs a
        ''' different name from its enclosing class; renaming the field does not change the wire
        ''' format.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Name:="FindRecipientNaturalRequest", Order:=0)>  _
        Public FindRecipientNaturalRequest1 As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The string is sent as-is as the element's text; a null value leaves the field null
        ''' before serialization.
        ''' </summary>
        Public Sub New(ByVal FindRecipientNaturalRequest1 As String)
            MyBase.New
            Me.FindRecipientNaturalRequest1 = FindRecipientNaturalRequest1
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class FindRecipientNaturalResponse
        
        ''' <summary>
        ''' The body element is RecipientResponse in the referralnet namespace; its shape belongs to
        ''' the RecipientResponse type.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RecipientResponse As RecipientResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RecipientResponse As RecipientResponse)
            MyBase.New
            Me.RecipientResponse = RecipientResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries an invitation's name, email and message as three ordered child elements, in the
    ''' order name, email, message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class InviteRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nameField As String
        
        Private emailField As String
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        ''' <summary>
        ''' The schema type is NMTOKEN, which admits no whitespace, so an address with spaces does
        ''' not fit this element's declared type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="NMTOKEN", Order:=1)>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("email")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=2 puts message last; it has no DataType, so any string is written as plain text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        ''' <summary>
        ''' Every setter raises this event with its own property name, so a binding can refresh one
        ''' field at a time.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviteRequest1
        
        ''' <summary>
        ''' The body element is InviteRequest in the referralnet namespace, matching the data
        ''' class's declared namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public InviteRequest As InviteRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InviteRequest As InviteRequest)
            MyBase.New
            Me.InviteRequest = InviteRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the other responses, the invite reply has no referralnet wrapper element; the
    ''' registry response itself is the body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviteResponse
        
        ''' <summary>
        ''' Because the body is the registry response element directly, its namespace here must be
        ''' the ebXML RS namespace, not referralnet.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wrapping a response by hand, for a test or a stub, uses this constructor with the
        ''' registry response object.
        ''' </summary>
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
End Namespace
