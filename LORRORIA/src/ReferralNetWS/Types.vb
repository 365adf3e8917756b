' The ebXML registry (rim, rs) and ReferralNet data types that the service's messages carry and the generated
' pieces beside this file refer to, in the same generated form, with the members the proxy, RNBase and the
' search form (through the recipients' table) use.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ReferralNetWS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")>  _
    Public Class RegistryResponseType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the parsed RegistryErrorList element. XmlSerializer fills it through the public
        ''' property, so the setter and its change event run while a response is being read as well
        ''' as when code assigns it.
        ''' </summary>
        Private registryErrorListField As RegistryErrorList
        
        ''' <summary>
        ''' Backing store for the status attribute. While this is Nothing, the serializer leaves the
        ''' attribute out of the written element.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' The same rule holds for requestId. Both are written as anyURI attributes but kept as
        ''' plain strings, and the setter does no check of their form.
        ''' </summary>
        Private requestIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RegistryErrorList() As RegistryErrorList
            Get
                Return Me.registryErrorListField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads
                ' RegistryErrorList back from the sender already sees the new value.
                Me.registryErrorListField = value
                ' The event fires on every set, even when the new value equals the old one. The
                ' name passed is the property's exact spelling, which any handler comparing names
                ' must match.
                Me.RaisePropertyChanged("RegistryErrorList")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                ' "status" is lower-case because the property is. A handler testing ordinally for
                ' "Status" would never match changes from this class.
                Me.RaisePropertyChanged("status")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property requestId() As String
            Get
                Return Me.requestIdField
            End Get
            Set
                Me.requestIdField = value
                Me.RaisePropertyChanged("requestId")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the only event a listener can subscribe to on this class. RaisePropertyChanged
        ''' below is the only place that raises it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' It is Protected because VB lets only the declaring class use RaiseEvent on an event.
        ''' Subclasses go through this method to report their own property changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so the setters need no null
            ' check. Handlers run synchronously, on the thread doing the set, before the setter
            ' returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Anything the registry holds: its Slots and its id. Submissions list these in their
    ''' RegistryObjectList, so each derived type is included here and written with its xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RegistryObjectType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ClassificationType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AssociationType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RegistryPackageType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExtrinsicObjectType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class IdentifiableType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each array item becomes its own Slot element directly under the object's element, with
        ''' no wrapping list element. A Nothing or empty array writes no Slot elements at all.
        ''' </summary>
        Private slotField() As SlotType1
        
        ''' <summary>
        ''' id is written as an attribute, so unlike the Slot elements it carries no Order. While it
        ''' is Nothing, the serializer omits it.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Slot", Order:=0)>  _
        Public Property Slot() As SlotType1()
            Get
                Return Me.slotField
            End Get
            Set
                ' The array is stored as given, not copied. Changing one of its items afterwards
                ' raises no event; assign a new array to notify listeners.
                Me.slotField = value
                Me.RaisePropertyChanged("Slot")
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
                Me.RaisePropertyChanged("id")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class derived from IdentifiableType raises this same event through the inherited
        ''' RaisePropertyChanged, because none of them declares an event of its own. Those classes
        ''' are RegistryObjectType, ClassificationType, AssociationType1, RegistryPackageType and
        ''' ExtrinsicObjectType.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Me is the runtime object. For example, when an ExtrinsicObjectType's mimeType is
            ' set, the sender is that ExtrinsicObjectType and the name is "mimeType".
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class RegistryObjectType
        Inherits IdentifiableType
        
        ''' <summary>
        ''' The serializer writes base-class members first, and Order numbering restarts in each
        ''' class. A RegistryObjectType therefore comes out as its Slot elements, then Name (Order 0
        ''' here), then its Classification elements (Order 1).
        ''' </summary>
        Private nameField As InternationalStringType
        
        ''' <summary>
        ''' Each ClassificationType is itself a RegistryObjectType, so it can carry its own
        ''' Classification array. The nesting stops only where an array is Nothing.
        ''' </summary>
        Private classificationField() As ClassificationType
        
        ''' <summary>
        ''' objectType is another anyURI attribute stored as an unchecked string and left out while
        ''' it is Nothing.
        ''' </summary>
        Private objectTypeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Name() As InternationalStringType
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                ' The event is raised through IdentifiableType's protected RaisePropertyChanged.
                ' Handlers attached to the base event therefore also hear Name, Classification and
                ' objectType changes.
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Classification", Order:=1)>  _
        Public Property Classification() As ClassificationType()
            Get
                Return Me.classificationField
            End Get
            Set
                Me.classificationField = value
                Me.RaisePropertyChanged("Classification")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property objectType() As String
            Get
                Return Me.objectTypeField
            End Get
            Set
                Me.objectTypeField = value
                Me.RaisePropertyChanged("objectType")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class ExtrinsicObjectType
        Inherits RegistryObjectType
        
        ''' <summary>
        ''' mimeType is a plain attribute with no DataType. A Nothing value is simply not written.
        ''' </summary>
        Private mimeTypeField As String
        
        ''' <summary>
        ''' A Boolean cannot be Nothing, and the class has no Specified flag and no default. The
        ''' serializer therefore always writes isOpaque, as "false" unless it has been set.
        ''' </summary>
        Private isOpaqueField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property mimeType() As String
            Get
                Return Me.mimeTypeField
            End Get
            Set
                Me.mimeTypeField = value
                Me.RaisePropertyChanged("mimeType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property isOpaque() As Boolean
            Get
                Return Me.isOpaqueField
            End Get
            Set
                Me.isOpaqueField = value
                Me.RaisePropertyChanged("isOpaque")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class RegistryPackageType
        Inherits RegistryObjectType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AssociationType", [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class AssociationType1
        Inherits RegistryObjectType
        
        ''' <summary>
        ''' The class is named AssociationType1 in code but is written under the XML type name
        ''' AssociationType. When an association sits in a list of IdentifiableType items, its
        ''' xsi:type therefore reads AssociationType.
        ''' </summary>
        Private associationTypeField As String
        
        ''' <summary>
        ''' sourceObject and targetObject are stored and written as anyURI attribute strings.
        ''' Nothing in this class checks that either one matches the id of any object.
        ''' </summary>
        Private sourceObjectField As String
        
        ''' <summary>
        ''' As with the other attributes, a Nothing targetObject is left out of the written element
        ''' rather than written empty.
        ''' </summary>
        Private targetObjectField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property associationType() As String
            Get
                Return Me.associationTypeField
            End Get
            Set
                Me.associationTypeField = value
                Me.RaisePropertyChanged("associationType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property sourceObject() As String
            Get
                Return Me.sourceObjectField
            End Get
            Set
                Me.sourceObjectField = value
                Me.RaisePropertyChanged("sourceObject")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property targetObject() As String
            Get
                Return Me.targetObjectField
            End Get
            Set
                Me.targetObjectField = value
                Me.RaisePropertyChanged("targetObject")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class ClassificationType
        Inherits RegistryObjectType
        
        ''' <summary>
        ''' classifiedObject and classificationNode are anyURI attributes, while nodeRepresentation
        ''' below is a plain attribute with no DataType. All three are stored exactly as given.
        ''' </summary>
        Private classifiedObjectField As String
        
        Private classificationNodeField As String
        
        ''' <summary>
        ''' Setting any of these three attributes raises the inherited event with the attribute's
        ''' own lower-case name.
        ''' </summary>
        Private nodeRepresentationField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property classifiedObject() As String
            Get
                Return Me.classifiedObjectField
            End Get
            Set
                Me.classifiedObjectField = value
                Me.RaisePropertyChanged("classifiedObject")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property classificationNode() As String
            Get
                Return Me.classificationNodeField
            End Get
            Set
                Me.classificationNodeField = value
                Me.RaisePropertyChanged("classificationNode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property nodeRepresentation() As String
            Get
                Return Me.nodeRepresentationField
            End Get
            Set
                Me.nodeRepresentationField = value
                Me.RaisePropertyChanged("nodeRepresentation")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SlotType", [Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class SlotType1
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The class is named SlotType1 in code but is written under the XML type name SlotType.
        ''' Its only child element is ValueList at Order 0, and the slot's name is an attribute.
        ''' </summary>
        Private valueListField As ValueListType
        
        ''' <summary>
        ''' A slot's name is a plain string attribute. Nothing here keeps two Slot items in one
        ''' array from sharing a name.
        ''' </summary>
        Private nameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ValueList() As ValueListType
            Get
                Return Me.valueListField
            End Get
            Set
                Me.valueListField = value
                Me.RaisePropertyChanged("ValueList")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class ValueListType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each string becomes a repeated Value element inside the ValueList element. An empty
        ''' array and Nothing both write no Value elements.
        ''' </summary>
        Private valueField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Value", Order:=0)>  _
        Public Property Value() As String()
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this Set block, value means the setter's implicit parameter, not the
                ' Value property. VB names ignore case, and the parameter is the nearer
                ' declaration.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        ''' <summary>
        ''' ValueListType declares its own event because it derives only from Object and shares no
        ''' base with the registry object types.
        ''' </summary>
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class InternationalStringType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each item becomes a LocalizedString element written directly inside the element that
        ''' holds this object, such as a registry object's Name.
        ''' </summary>
        Private localizedStringField() As LocalizedStringType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("LocalizedString", Order:=0)>  _
        Public Property LocalizedString() As LocalizedStringType()
            Get
                Return Me.localizedStringField
            End Get
            Set
                Me.localizedStringField = value
                Me.RaisePropertyChanged("LocalizedString")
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")>  _
    Public Class LocalizedStringType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The single text of one LocalizedString, written as its value attribute rather than as
        ''' element content.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Here too, value is the setter's parameter. The property of the same name is
                ' reached inside this block only through Me.value.
                Me.valueField = value
                ' "value" is raised in lower case, which differs in spelling from ValueListType's
                ' "Value". A handler shared by both classes must tell them apart by sender.
                Me.RaisePropertyChanged("value")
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
    Public Class PersonNameType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' firstName, middleName and lastName are elements with Orders 0, 1 and 2, so they are
        ''' always written first, middle, last. RecipientType's own elements follow after them.
        ''' </summary>
        Private firstNameField As String
        
        Private middleNameField As String
        
        ''' <summary>
        ''' Any of the three names may be Nothing. The serializer then omits that element, and the
        ''' others keep their relative order.
        ''' </summary>
        Private lastNameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("firstName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property middleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
                Me.RaisePropertyChanged("middleName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("lastName")
            End Set
        End Property
        
        ''' <summary>
        ''' RecipientType declares no event. A handler attached to a RecipientType hears both these
        ''' name changes and its own Address, TelephoneNumber, Status, StatusMessage and id changes.
        ''' </summary>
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
    Public Class PostalAddressType
        Inherits Object
    End Class
    
    ''' <summary>
    ''' One entry of a recipient search: the person's name, address and telephone, whether the
    ''' network will take messages for them (Status, StatusMessage), and the id to address them by.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class RecipientType
        Inherits PersonNameType
        
        ''' <summary>
        ''' When a collection of RecipientType is passed to CollectionToDataSet, every readable,
        ''' non-indexed public property becomes a column of a table named RecipientType. That
        ''' includes the inherited name properties, and Address becomes a column of type
        ''' PostalAddressType.
        ''' </summary>
        Private addressField As PostalAddressType
        
        ''' <summary>
        ''' The telephone number is kept as a plain element string, and no format is applied here.
        ''' </summary>
        Private telephoneNumberField As String
        
        ''' <summary>
        ''' Status and StatusMessage are separate elements. Setting one neither changes nor clears
        ''' the other.
        ''' </summary>
        Private statusField As StatusType
        
        Private statusMessageField As String
        
        ''' <summary>
        ''' This id belongs to RecipientType alone and is written as an anyURI attribute. It is
        ''' unrelated to IdentifiableType.id, since the two classes share no base but Object.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Address() As PostalAddressType
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TelephoneNumber() As String
            Get
                Return Me.telephoneNumberField
            End Get
            Set
                Me.telephoneNumberField = value
                Me.RaisePropertyChanged("TelephoneNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Status() As StatusType
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property StatusMessage() As String
            Get
                Return Me.statusMessageField
            End Get
            Set
                Me.statusMessageField = value
                Me.RaisePropertyChanged("StatusMessage")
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
                ' The event name is "id", the same string IdentifiableType raises. A handler
                ' serving both kinds of object must check the sender's type.
                Me.RaisePropertyChanged("id")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveVersionResponseType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The response wraps one RegistryResponseType. A response whose RegistryResponse element
        ''' is absent leaves this Nothing.
        ''' </summary>
        Private registryResponseField As RegistryResponseType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0", Order:=0)>  _
        Public Property RegistryResponse() As RegistryResponseType
            Get
                Return Me.registryResponseField
            End Get
            Set
                ' Assigning the wrapped response raises this class's own event only. Changes
                ' inside the RegistryResponseType raise that object's event, not this one.
                Me.registryResponseField = value
                Me.RaisePropertyChanged("RegistryResponse")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This copy of the protected helper serves only RetrieveVersionResponseType, which, like
        ''' the other Object-derived classes here, keeps its own event and raiser.
        ''' </summary>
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
    Public Class FindMemberResponseType
        Inherits Object
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveTemplateArchiveResponseType
        Inherits Object
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveRecipientTemplatesResponseType
        Inherits Object
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class RetrieveTransformsResponseType
        Inherits Object
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:global-health:referralnet")>  _
    Public Class LiteClassificationType
        Inherits Object
    End Class
    
End Namespace
