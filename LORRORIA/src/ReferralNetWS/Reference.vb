' Defines the data and SOAP message shapes a client uses to exchange referral document sets with a
' web service. It covers ebXML registry requests and errors, an IHE XDS.b provide-and-register
' request carrying base64 document bytes, document-set listings, and request and response holders
' for the version, list, provide, retrieve, metadata-retrieve and delete operations. The
' XmlSerializer-annotated data classes fix each member's namespace and order, and whether it
' becomes an element, an attribute or text; their setters raise PropertyChanged so listeners such
' as data bindings see every assignment. The MessageContractAttribute classes are unwrapped, so
' their single body member, or none at all, sits directly in the SOAP body. A request holder
' therefore wraps one data object graph or one URI string, and a response holder returns another;
' no class keeps state beyond its own fields.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ReferralNetWS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")>  _
    Public Class RegistryRequestType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Base for registry requests, holding slots, an id and a comment; SubmitObjectsRequest
        ''' inherits it, so XmlSerializer writes these members before the subclass's own
        ''' RegistryObjectList. This backing array is serialized through XmlArray as one
        ''' RequestSlotList wrapper element holding a Slot element per entry in the rim namespace,
        ''' unlike the Document array further down, which repeats with no wrapper.
        ''' </summary>
        Private requestSlotListField() As SlotType1
        
        ''' <summary>
        ''' Backing field for id, written as an attribute typed anyURI; attributes take no Order and
        ''' fall outside the element sequencing rules.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Backing field for comment, written as a plain string attribute with no DataType, so any
        ''' text is written and read back as-is after XML escaping.
        ''' </summary>
        Private commentField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Slot", [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0", IsNullable:=false)>  _
        Public Property RequestSlotList() As SlotType1()
            Get
                ' RequestSlotList is this type's only element member and carries Order 0; once any
                ' member uses Order, XmlSerializer rejects the type unless every element member
                ' has one, so a new element added here needs an explicit Order too.
                Return Me.requestSlotListField
            End Get
            Set
                ' The value is stored before the event fires, so a handler that reads the property
                ' inside its callback already sees the new array; every setter in this file keeps
                ' that order.
                Me.requestSlotListField = value
                ' There is no equality check, so assigning the same reference twice raises two
                ' notifications. Replacing or editing an element inside the stored array raises
                ' none, because only this setter notifies.
                Me.RaisePropertyChanged("RequestSlotList")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' The literal must match the property name exactly, including the lower-case "id",
                ' because listeners compare PropertyName with the member they observe; renaming
                ' the property without updating this string silently stops its notifications.
                Me.RaisePropertyChanged("id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
                Me.RaisePropertyChanged("comment")
            End Set
        End Property
        
        ''' <summary>
        ''' Satisfies INotifyPropertyChanged. In Visual Basic, RaiseEvent does nothing when no
        ''' handler is attached, so setters work on objects nobody listens to.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that subclasses can notify: Visual Basic allows RaiseEvent only inside the
        ''' declaring class, which is why SubmitObjectsRequest calls this method instead of raising
        ''' PropertyChanged itself.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is always this instance, and a fresh args object is created on each call.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ihe:iti:xds-b:2007")>  _
    Public Class ProvideAndRegisterDocumentSetRequestType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Pairs one registry submission with its document payloads. Order 0 and 1 place the
        ''' SubmitObjectsRequest element, in the lcm namespace, before every Document element, which
        ''' stays in this type's own namespace.
        ''' </summary>
        Private submitObjectsRequestField As SubmitObjectsRequest
        
        ''' <summary>
        ''' Each array entry becomes its own Document element directly under the parent, with no
        ''' wrapper. With two entries, two sibling Document elements follow SubmitObjectsRequest.
        ''' </summary>
        Private documentField() As ProvideAndRegisterDocumentSetRequestTypeDocument
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0", Order:=0)>  _
        Public Property SubmitObjectsRequest() As SubmitObjectsRequest
            Get
                Return Me.submitObjectsRequestField
            End Get
            Set
                Me.submitObjectsRequestField = value
                Me.RaisePropertyChanged("SubmitObjectsRequest")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Document", Order:=1)>  _
        Public Property Document() As ProvideAndRegisterDocumentSetRequestTypeDocument()
            Get
                ' The caller receives the stored array itself, so adding payload bytes to an
                ' existing entry changes this request without a notification from this class.
                Return Me.documentField
            End Get
            Set
                Me.documentField = value
                Me.RaisePropertyChanged("Document")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0")>  _
    Public Class SubmitObjectsRequest
        Inherits RegistryRequestType
        
        ''' <summary>
        ''' SubmitObjectsRequest extends RegistryRequestType. This array is written as a
        ''' RegistryObjectList wrapper in the rim namespace with one Identifiable item per entry,
        ''' while the class's own XmlType namespace is lcm. Its Order 0 counts only within this
        ''' subclass, after the inherited members.
        ''' </summary>
        Private registryObjectListField() As IdentifiableType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Identifiable", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0", Order:=0)>  _
        Public Property RegistryObjectList() As IdentifiableType()
            Get
                Return Me.registryObjectListField
            End Get
            Set
                Me.registryObjectListField = value
                ' RaisePropertyChanged and the event are inherited, so a listener attached through
                ' RegistryRequestType also receives RegistryObjectList changes.
                Me.RaisePropertyChanged("RegistryObjectList")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:ihe:iti:xds-b:2007")>  _
    Public Class ProvideAndRegisterDocumentSetRequestTypeDocument
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds one document payload: an id attribute plus the raw bytes as element text.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' XmlText with base64Binary makes the Document element's content the Base64 encoding of
        ''' these bytes. For example, bytes 1, 2, 3 become the text AQID, so the text runs to about
        ''' four thirds of the payload size.
        ''' </summary>
        Private valueField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                ' Returns the stored array rather than a copy; writing into it changes the payload
                ' without raising PropertyChanged.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class DocumentSetsResponseType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A listing response: one registry status element in the rs namespace first, then any
        ''' number of DocumentSet summaries, as fixed by Order 0 and 1.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' Written as repeated DocumentSet elements with no wrapper; a null array writes none, so
        ''' an empty listing still carries the RegistryResponse.
        ''' </summary>
        Private documentSetField() As DocumentSetsResponseTypeDocumentSet
        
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
        <System.Xml.Serialization.XmlElementAttribute("DocumentSet", Order:=1)>  _
        Public Property DocumentSet() As DocumentSetsResponseTypeDocumentSet()
            Get
                Return Me.documentSetField
            End Get
            Set
                Me.documentSetField = value
                Me.RaisePropertyChanged("DocumentSet")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class DocumentSetsResponseTypeDocumentSet
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unlike the attribute-based types above, all five members are child elements, written in
        ''' the sequence uid, classification, templateClassification, dateTime, size to match Order
        ''' 0 through 4; a reordered Order value changes the wire sequence.
        ''' </summary>
        Private uidField As String
        
        ''' <summary>
        ''' The classification strings have no DataType, so they are written as plain text elements;
        ''' nothing here checks their content.
        ''' </summary>
        Private classificationField As String
        
        Private templateClassificationField As String
        
        ''' <summary>
        ''' Date is a value type with no matching Specified flag, so the element is always written;
        ''' an unset value goes out as Date.MinValue rather than being omitted. XmlSerializer writes
        ''' it as xs:dateTime, and the value's Kind decides whether a UTC marker or an offset is
        ''' appended.
        ''' </summary>
        Private dateTimeField As Date
        
        ''' <summary>
        ''' Long is also always written. An unset size serializes as 0, so on read a true zero
        ''' cannot be told apart from a sender that never set it.
        ''' </summary>
        Private sizeField As Long
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI", Order:=0)>  _
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
                Me.RaisePropertyChanged("uid")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property classification() As String
            Get
                Return Me.classificationField
            End Get
            Set
                Me.classificationField = value
                Me.RaisePropertyChanged("classification")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property templateClassification() As String
            Get
                Return Me.templateClassificationField
            End Get
            Set
                Me.templateClassificationField = value
                Me.RaisePropertyChanged("templateClassification")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property dateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
                Me.RaisePropertyChanged("dateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property size() As Long
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
                Me.RaisePropertyChanged("size")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")>  _
    Public Class RegistryErrorList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Repeated RegistryError elements with no wrapper, followed in the XML by nothing else,
        ''' since highestSeverity is an attribute on the list element.
        ''' </summary>
        Private registryErrorField() As RegistryError
        
        ''' <summary>
        ''' Stored independently of the entries: nothing in this class derives it from each
        ''' RegistryError's severity, so whoever fills the list must set it to agree with them.
        ''' </summary>
        Private highestSeverityField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RegistryError", Order:=0)>  _
        Public Property RegistryError() As RegistryError()
            Get
                Return Me.registryErrorField
            End Get
            Set
                Me.registryErrorField = value
                Me.RaisePropertyChanged("RegistryError")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property highestSeverity() As String
            Get
                Return Me.highestSeverityField
            End Get
            Set
                Me.highestSeverityField = value
                Me.RaisePropertyChanged("highestSeverity")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")>  _
    Public Class RegistryError
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One registry error: codeContext, errorCode, severity and location as attributes, with
        ''' Value as the element's text content.
        ''' </summary>
        Private codeContextField As String
        
        Private errorCodeField As String
        
        ''' <summary>
        ''' This initializer and the DefaultValueAttribute on severity carry the same literal.
        ''' XmlSerializer therefore omits the attribute when the value equals it, and a message
        ''' without the attribute reads back as this value. If only one copy is changed, outgoing
        ''' and incoming defaults no longer agree.
        ''' </summary>
        Private severityField As String = "urn:oasis:names:tc:ebxml-regrep:ErrorSeverityType:Error"
        
        Private locationField As String
        
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property codeContext() As String
            Get
                Return Me.codeContextField
            End Get
            Set
                Me.codeContextField = value
                Me.RaisePropertyChanged("codeContext")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property errorCode() As String
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
                Me.RaisePropertyChanged("errorCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute("urn:oasis:names:tc:ebxml-regrep:ErrorSeverityType:Error"),  _
         System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property severity() As String
            Get
                ' Returns the initializer value until a setter or the deserializer stores
                ' something else; a Nothing assigned here is kept as Nothing.
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
                Me.RaisePropertyChanged("severity")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property location() As String
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
                Me.RaisePropertyChanged("location")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                ' Value is the text between the RegistryError tags, so it coexists with the four
                ' attributes on the same element rather than becoming a child element.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveVersionRequest
        
        ''' <summary>
        ''' RetrieveVersionRequest declares no body members, so the request sends an empty body; the
        ''' parameterless constructor is its only member.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveVersionResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveVersionResponse", [Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveVersionResponse1 As RetrieveVersionResponseType
        
        ''' <summary>
        ''' The field name ends in 1, but MessageBodyMember Name fixes the body element as
        ''' RetrieveVersionResponse. The field can be renamed freely, while changing Name changes
        ''' the message itself.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' A convenience constructor that fills the body member; the parameterless one leaves it
        ''' Nothing, and then no response element is present.
        ''' </summary>
        Public Sub New(ByVal RetrieveVersionResponse1 As RetrieveVersionResponseType)
            MyBase.New
            Me.RetrieveVersionResponse1 = RetrieveVersionResponse1
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:global-health:referralnet")>  _
    Public Class ListDocumentSetsRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The filter starts as FilterType.ALL, so a request built without setting Filter asks with
        ''' that value. No DefaultValueAttribute is present, so the serializer does not drop Filter
        ''' when it equals ALL.
        ''' </summary>
        Private filterField As FilterType = FilterType.ALL
        
        ''' <summary>
        ''' Written as an anyURI element after Filter, following Order 1; when left Nothing, no uid
        ''' element is written.
        ''' </summary>
        Private uidField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Filter() As FilterType
            Get
                Return Me.filterField
            End Get
            Set
                Me.filterField = value
                Me.RaisePropertyChanged("Filter")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI", Order:=1)>  _
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
                Me.RaisePropertyChanged("uid")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ListDocumentSetsRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public ListDocumentSetsRequest As ListDocumentSetsRequest
        
        ''' <summary>
        ''' Wraps the data class of almost the same name. No Name is given on the body member, so
        ''' the body element takes the field name ListDocumentSetsRequest; renaming the field would
        ''' change the message.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given request object as-is; later changes to that object through its setters
        ''' show up in this message.
        ''' </summary>
        Public Sub New(ByVal ListDocumentSetsRequest As ListDocumentSetsRequest)
            MyBase.New
            Me.ListDocumentSetsRequest = ListDocumentSetsRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ListDocumentSetsResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public DocumentSetsResponse As DocumentSetsResponseType
        
        ''' <summary>
        ''' The list response body is a single DocumentSetsResponse element, named after the field,
        ''' holding the status and the summaries.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DocumentSetsResponse As DocumentSetsResponseType)
            MyBase.New
            Me.DocumentSetsResponse = DocumentSetsResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ProvideAndRegisterDocumentSetbRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ihe:iti:xds-b:2007", Order:=0)>  _
        Public ProvideAndRegisterDocumentSetRequest As ProvideAndRegisterDocumentSetRequestType
        
        ''' <summary>
        ''' The upload request body is one element in the xds-b namespace, named after the field,
        ''' holding the submission and its Document payloads.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ProvideAndRegisterDocumentSetRequest As ProvideAndRegisterDocumentSetRequestType)
            MyBase.New
            Me.ProvideAndRegisterDocumentSetRequest = ProvideAndRegisterDocumentSetRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ProvideAndRegisterDocumentSetbResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        ''' <summary>
        ''' The upload response carries only a RegistryResponse in the rs namespace, with no
        ''' document data.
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
    Public Class RetrieveDocumentSet
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds a retrieved set: the registry status first, then the same provide-and-register
        ''' structure used for upload, so a retrieved set arrives as a SubmitObjectsRequest plus
        ''' Document payloads in the order Order 0 and 1 set.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        ''' <summary>
        ''' Typed as ProvideAndRegisterDocumentSetRequestType, so the Base64 payload handling
        ''' described for Document applies to retrieved bytes as well.
        ''' </summary>
        Private provideAndRegisterDocumentSetRequestField As ProvideAndRegisterDocumentSetRequestType
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveDocumentSetRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveDocumentSetRequest", [Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public RetrieveDocumentSetRequest1 As String
        
        ''' <summary>
        ''' The request body is a single string element named RetrieveDocumentSetRequest and typed
        ''' anyURI; the parameterless constructor leaves it Nothing, so no element is written.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the identifier string unchanged; nothing here checks that it is a well-formed URI
        ''' before sending.
        ''' </summary>
        Public Sub New(ByVal RetrieveDocumentSetRequest1 As String)
            MyBase.New
            Me.RetrieveDocumentSetRequest1 = RetrieveDocumentSetRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveDocumentSetResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveDocumentSet As RetrieveDocumentSet
        
        ''' <summary>
        ''' This response and RetrieveDocumentSetMetaResponse both carry a RetrieveDocumentSet
        ''' element in the same namespace, so code reading either one can share handling.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveDocumentSet As RetrieveDocumentSet)
            MyBase.New
            Me.RetrieveDocumentSet = RetrieveDocumentSet
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveDocumentSetMetaRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RetrieveDocumentSetMetaRequest", [Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public RetrieveDocumentSetMetaRequest1 As String
        
        ''' <summary>
        ''' Differs from RetrieveDocumentSetRequest only in its body element name,
        ''' RetrieveDocumentSetMetaRequest, set through Name. That element name is what tells the
        ''' two requests apart in the body.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveDocumentSetMetaRequest1 As String)
            MyBase.New
            Me.RetrieveDocumentSetMetaRequest1 = RetrieveDocumentSetMetaRequest1
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RetrieveDocumentSetMetaResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0)>  _
        Public RetrieveDocumentSet As RetrieveDocumentSet
        
        ''' <summary>
        ''' Same body shape as RetrieveDocumentSetResponse, a single RetrieveDocumentSet element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RetrieveDocumentSet As RetrieveDocumentSet)
            MyBase.New
            Me.RetrieveDocumentSet = RetrieveDocumentSet
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class DeleteDocumentSetRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:global-health:referralnet", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public DeleteDocumentRequest As String
        
        ''' <summary>
        ''' The field is named DeleteDocumentRequest, unlike the class, and no Name is given, so the
        ''' body element is DeleteDocumentRequest, typed anyURI.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the identifier string unchanged, exactly as the retrieve request constructors do.
        ''' </summary>
        Public Sub New(ByVal DeleteDocumentRequest As String)
            MyBase.New
            Me.DeleteDocumentRequest = DeleteDocumentRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class DeleteDocumentSetResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public RegistryResponse As RegistryResponseType
        
        ''' <summary>
        ''' The delete response returns only a RegistryResponse in the rs namespace, the same shape
        ''' as the upload response.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal RegistryResponse As RegistryResponseType)
            MyBase.New
            Me.RegistryResponse = RegistryResponse
        End Sub
    End Class
    
End Namespace
