' Defines the SOAP message shapes used to call a referral-network web service: request and
' response messages for retrieving member public keys, marking a document set as read or failed,
' recording and listing document-set events, and retrieving template archives, recipient templates
' and transforms. Each message-contract class is unwrapped, so its single public field becomes the
' SOAP body element itself; its value-taking constructor only stores the argument in that field.
' Where a body carries more than one value, the field holds an XmlSerializer type that implements
' INotifyPropertyChanged. In those types every setter stores the value and then calls its class's
' RaisePropertyChanged with the property's name. Responses to the three marking operations carry a
' RegistryResponseType in the ebXML registry namespace, while the other bodies use the service's
' own namespace.
Namespace ReferralNetWS

    ''' <summary>
    ''' Certificate entry of a public-keys response. The nine Boolean flags are written as XML
    ''' attributes, and the certificate bytes are the element's text content in base64. Each flag
    ''' has a paired ...Specified property, so an absent attribute can be told apart from one that
    ''' says False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveMemberPublicKeysResponseCertificate
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing means the issuer attribute is left out of the XML. A string needs no
        ''' ...Specified companion, because Nothing already marks absence.
        ''' </summary>
        Private issuerField As String
        
        ''' <summary>
        ''' As a Boolean this defaults to False, so on its own it cannot show whether the attribute
        ''' was sent as False or not sent at all; digitalSignatureFieldSpecified carries that
        ''' difference.
        ''' </summary>
        Private digitalSignatureField As Boolean
        
        ''' <summary>
        ''' Set to True by the serializer when the digitalSignature attribute is present on read. A
        ''' caller must set it to True before writing, or the attribute is not emitted. The same
        ''' pairing holds for each ...FieldSpecified field below.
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
        
        Private decipherOnlyFieldSpecified As Boolean
        
        ''' <summary>
        ''' Certificate bytes. Nothing leaves the element with no text content.
        ''' </summary>
        Private valueField() As Byte
        
        ''' <summary>
        ''' Marked as an attribute rather than a child element, so the issuer sits on the same
        ''' element as the key-usage flags.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property issuer() As String
            Get
                Return Me.issuerField
            End Get
            Set
                Me.issuerField = value
                Me.RaisePropertyChanged("issuer")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning this alone does not put it on the wire. A caller must also set
        ''' digitalSignatureSpecified to True; otherwise the serializer skips the attribute and a
        ''' receiver reads the default False.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property digitalSignature() As Boolean
            Get
                Return Me.digitalSignatureField
            End Get
            Set
                Me.digitalSignatureField = value
                Me.RaisePropertyChanged("digitalSignature")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this control flag out of the XML. The serializer finds it by the pattern
        ''' "property name plus Specified", checks it when writing and sets it when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property digitalSignatureSpecified() As Boolean
            Get
                Return Me.digitalSignatureFieldSpecified
            End Get
            Set
                Me.digitalSignatureFieldSpecified = value
                Me.RaisePropertyChanged("digitalSignatureSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Same attribute-plus-Specified pattern. For example, setting nonRepudiation to True while
        ''' nonRepudiationSpecified stays False produces XML with no nonRepudiation attribute, so a
        ''' receiver reads False.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nonRepudiationSpecified() As Boolean
            Get
                Return Me.nonRepudiationFieldSpecified
            End Get
            Set
                Me.nonRepudiationFieldSpecified = value
                Me.RaisePropertyChanged("nonRepudiationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Each flag is independent storage. Changing keyEncipherment leaves
        ''' keyEnciphermentSpecified, the other flags and Value untouched.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property keyEnciphermentSpecified() As Boolean
            Get
                Return Me.keyEnciphermentFieldSpecified
            End Get
            Set
                Me.keyEnciphermentFieldSpecified = value
                Me.RaisePropertyChanged("keyEnciphermentSpecified")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataEnciphermentSpecified() As Boolean
            Get
                Return Me.dataEnciphermentFieldSpecified
            End Get
            Set
                Me.dataEnciphermentFieldSpecified = value
                Me.RaisePropertyChanged("dataEnciphermentSpecified")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Nothing here checks the flags against each other or against the bytes in Value. For
        ''' example, keyCertSign and encipherOnly can both be True at once.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property cRLSign() As Boolean
            Get
                Return Me.cRLSignField
            End Get
            Set
                Me.cRLSignField = value
                Me.RaisePropertyChanged("cRLSign")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' encipherOnly and decipherOnly are stored separately and are not tied to keyAgreement.
        ''' Each has its own Specified flag that must be set for it to be written.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property decipherOnlySpecified() As Boolean
            Get
                Return Me.decipherOnlyFieldSpecified
            End Get
            Set
                Me.decipherOnlyFieldSpecified = value
                Me.RaisePropertyChanged("decipherOnlySpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText with base64Binary makes the byte array the element's character content, encoded
        ''' on write and decoded on read. For example, the bytes 0x01 0x02 0x03 become the text
        ''' AQID.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                ' The event reports an assignment, not a change. No comparison with the old value
                ' is made, so reassigning the same array still notifies.
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes VB create the hidden PropertyChangedEvent backing field that
        ''' RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this after storing its field, so a handler that reads the property
        ''' sees the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means that a handler removed on another thread
            ' between the test and the call cannot leave Nothing to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the backing field is Nothing, and the notification is skipped.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract: with IsWrapped False there is no operation wrapper element, so
    ''' the one body member is the entire SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveMemberPublicKeysRequest
        
        ''' <summary>
        ''' A member cannot share its class's name, so the field carries a 1 suffix and Name
        ''' restores the element name used on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveMemberPublicKeysRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveMemberPublicKeysRequest1 As String
        
        ''' <summary>
        ''' The parameterless constructor lets the message formatter create an instance before
        ''' filling the field, which stays Nothing until then.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Only stores the argument. Nothing and the empty string are accepted as they are.
        ''' </summary>
        Public Sub New(ByVal RetrieveMemberPublicKeysRequest1 As String)
            MyBase.New
            Me.RetrieveMemberPublicKeysRequest1 = RetrieveMemberPublicKeysRequest1
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message wrapper. Its body element is a RetrieveMemberPublicKeysResponse, and this
    ''' class takes the 1 suffix because the body type already uses that name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveMemberPublicKeysResponse1
        
        ''' <summary>
        ''' No Name is given, so the element is named after the field, which matches the body type's
        ''' name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveMemberPublicKeysResponse As RetrieveMemberPublicKeysResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveMemberPublicKeysResponse As RetrieveMemberPublicKeysResponse)
            MyBase.New
            Me.RetrieveMemberPublicKeysResponse = RetrieveMemberPublicKeysResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request to mark a document set as read. The body is one element whose text is the set's
    ''' identifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetReadRequest
        
        ''' <summary>
        ''' DataType anyURI declares the element as xs:anyURI in the schema while keeping it a plain
        ''' String in code.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public MarkDocumentSetRead As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal MarkDocumentSetRead As String)
            MyBase.New
            Me.MarkDocumentSetRead = MarkDocumentSetRead
        End Sub
    End Class
    
    ''' <summary>
    ''' Each of the three marking operations replies with a registry response in the ebXML registry
    ''' namespace rather than the service's own namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetReadResponse
        
        ''' <summary>
        ''' This namespace differs from the request's on purpose. The response element is matched
        ''' against the registry schema, so editing it to the service namespace would change which
        ''' element this field binds to.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Failure form of the read marking, with the same shape as MarkDocumentSetReadRequest. Only
    ''' the identifier travels and no reason is attached; the Ex request further down adds one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetReadFailureRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public MarkDocumentSetReadFailure As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal MarkDocumentSetReadFailure As String)
            MyBase.New
            Me.MarkDocumentSetReadFailure = MarkDocumentSetReadFailure
        End Sub
    End Class
    
    ''' <summary>
    ''' Same registry-response shape as the read and event marking responses, so callers can inspect
    ''' all three results the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetReadFailureResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Body type for the extended failure report: the identifier, the user agent and a reason, sent
    ''' as three ordered child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class MarkDocumentSetReadFailureExRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Any of the three strings may be Nothing, in which case XmlSerializer leaves that element
        ''' out.
        ''' </summary>
        Private uidField As String
        
        Private userAgentField As String
        
        Private reasonField As String
        
        ''' <summary>
        ''' Order fixes uid, userAgent, reason as the element sequence. XmlSerializer requires Order
        ''' on every element member once one member uses it, so any new member here needs an Order
        ''' as well.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0, DataType:="anyURI")>  _
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
                Me.RaisePropertyChanged("uid")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property userAgent() As String
            Get
                Return Me.userAgentField
            End Get
            Set
                Me.userAgentField = value
                Me.RaisePropertyChanged("userAgent")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property reason() As String
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
                Me.RaisePropertyChanged("reason")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same copy-then-invoke pattern as the certificate class. Each serializable type here
        ''' keeps its own copy rather than sharing a base class.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Message wrapper for the extended failure request. The 1 suffix avoids a clash with the body
    ''' type's name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetReadFailureExRequest1
        
        ''' <summary>
        ''' The body is the whole MarkDocumentSetReadFailureExRequest object, serialized with its
        ''' three ordered children.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public MarkDocumentSetReadFailureExRequest As MarkDocumentSetReadFailureExRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal MarkDocumentSetReadFailureExRequest As MarkDocumentSetReadFailureExRequest)
            MyBase.New
            Me.MarkDocumentSetReadFailureExRequest = MarkDocumentSetReadFailureExRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Same RegistryResponseType reply as the simpler failure marking, so only the request shape
    ''' differs between the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetReadFailureExResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for recording a named event against a document set: an identifier followed by an event
    ''' string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class MarkDocumentSetEventRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private uidField As String
        
        Private eventField As String
        
        ''' <summary>
        ''' uid must come first. Order 0 and anyURI match the identifier used in the other marking
        ''' requests.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0, DataType:="anyURI")>  _
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
                Me.RaisePropertyChanged("uid")
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets escape VB's Event keyword. The XML element name still comes from the
        ''' property name, giving a lowercase event element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property [event]() As String
            Get
                Return Me.eventField
            End Get
            Set
                Me.eventField = value
                ' The notification uses the bare name event, without brackets, so handlers that
                ' compare names see that string.
                Me.RaisePropertyChanged("event")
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
    
    ''' <summary>
    ''' Message wrapper that puts MarkDocumentSetEventRequest directly in the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetEventRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public MarkDocumentSetEventRequest As MarkDocumentSetEventRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal MarkDocumentSetEventRequest As MarkDocumentSetEventRequest)
            MyBase.New
            Me.MarkDocumentSetEventRequest = MarkDocumentSetEventRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Event marking answers with the same ebXML registry response as the read markings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MarkDocumentSetEventResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Event-history result: an optional ebXML registry response followed by the recorded events.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveDocumentSetEventsResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing when the registry response element is absent. Callers need to check it before
        ''' reading status from it.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' Nothing and an empty array both serialize as no Event elements. After a read that found
        ''' none, the array is Nothing rather than empty.
        ''' </summary>
        Private eventField() As RetrieveDocumentSetEventsResponseEvent
        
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
        ''' XmlElement without XmlArray flattens the array, so each item becomes a sibling Event
        ''' element with no wrapper. For example, three events give three consecutive Event elements
        ''' after RegistryResponse.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Event", Order:=1)>  _
        Public Property [Event]() As RetrieveDocumentSetEventsResponseEvent()
            Get
                Return Me.eventField
            End Get
            Set
                ' Replacing the array notifies, but changing an element inside the existing array
                ' does not call this setter and so raises nothing.
                Me.eventField = value
                Me.RaisePropertyChanged("Event")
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
    
    ''' <summary>
    ''' One entry in the event history: the event text and when it happened.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveDocumentSetEventsResponseEvent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private eventField As String
        
        ''' <summary>
        ''' Date is a value type, so if EventDateTime is missing on read this stays at Date.MinValue
        ''' rather than Nothing.
        ''' </summary>
        Private eventDateTimeField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property [Event]() As String
            Get
                Return Me.eventField
            End Get
            Set
                Me.eventField = value
                Me.RaisePropertyChanged("Event")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as xs:dateTime. The Date's Kind decides whether the text carries a zone offset,
        ''' so Local, Utc and Unspecified values serialize differently.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EventDateTime() As Date
            Get
                Return Me.eventDateTimeField
            End Get
            Set
                Me.eventDateTimeField = value
                Me.RaisePropertyChanged("EventDateTime")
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
    
    ''' <summary>
    ''' Asks for the event history of one document set, identified by the anyURI text of the single
    ''' body element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveDocumentSetEventsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public RetrieveDocumentSetEvents As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveDocumentSetEvents As String)
            MyBase.New
            Me.RetrieveDocumentSetEvents = RetrieveDocumentSetEvents
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message wrapper that holds RetrieveDocumentSetEventsResponse, with the 1 suffix for
    ''' the same naming reason as the other wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveDocumentSetEventsResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveDocumentSetEventsResponse As RetrieveDocumentSetEventsResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveDocumentSetEventsResponse As RetrieveDocumentSetEventsResponse)
            MyBase.New
            Me.RetrieveDocumentSetEventsResponse = RetrieveDocumentSetEventsResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Template archive request. As with the other named requests, the field carries the 1 suffix
    ''' and Name keeps the element name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveTemplateArchiveRequest
        
        ''' <summary>
        ''' Typed as anyURI like the document-set identifiers, so the body text is an identifier
        ''' rather than free text.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveTemplateArchiveRequest", [Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public RetrieveTemplateArchiveRequest1 As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveTemplateArchiveRequest1 As String)
            MyBase.New
            Me.RetrieveTemplateArchiveRequest1 = RetrieveTemplateArchiveRequest1
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply body is a RetrieveTemplateArchiveResponseType, exposed through the suffixed field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveTemplateArchiveResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveTemplateArchiveResponse", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveTemplateArchiveResponse1 As RetrieveTemplateArchiveResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveTemplateArchiveResponse1 As RetrieveTemplateArchiveResponseType)
            MyBase.New
            Me.RetrieveTemplateArchiveResponse1 = RetrieveTemplateArchiveResponse1
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the template archive and transform requests, this string has no anyURI data type, so
    ''' the schema treats it as a plain xs:string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveRecipientTemplatesRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveRecipientTemplatesRequest", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveRecipientTemplatesRequest1 As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveRecipientTemplatesRequest1 As String)
            MyBase.New
            Me.RetrieveRecipientTemplatesRequest1 = RetrieveRecipientTemplatesRequest1
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply body is a RetrieveRecipientTemplatesResponseType, under the unsuffixed element
    ''' name set by Name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveRecipientTemplatesResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveRecipientTemplatesResponse", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveRecipientTemplatesResponse1 As RetrieveRecipientTemplatesResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveRecipientTemplatesResponse1 As RetrieveRecipientTemplatesResponseType)
            MyBase.New
            Me.RetrieveRecipientTemplatesResponse1 = RetrieveRecipientTemplatesResponse1
        End Sub
    End Class
    
    ''' <summary>
    ''' Transforms request: one anyURI body element, following the same suffix-and-Name pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveTransformsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveTransformsRequest", [Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public RetrieveTransformsRequest1 As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveTransformsRequest1 As String)
            MyBase.New
            Me.RetrieveTransformsRequest1 = RetrieveTransformsRequest1
        End Sub
    End Class
    
    ''' <summary>
    ''' The last of the retrieval responses. Its body is a RetrieveTransformsResponseType in the
    ''' service namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveTransformsResponse
        
        ''' <summary>
        ''' Name keeps the wire element as RetrieveTransformsResponse even though the field is
        ''' RetrieveTransformsResponse1.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveTransformsResponse", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveTransformsResponse1 As RetrieveTransformsResponseType
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveTransformsResponse1 As RetrieveTransformsResponseType)
            MyBase.New
            Me.RetrieveTransformsResponse1 = RetrieveTransformsResponse1
        End Sub
    End Class
    
End Namespace
