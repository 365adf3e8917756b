' Declares the DevExpress XPO persistent classes that map layouts, locations, medical conditions,
' maintenance items, sale items, invoice lines, insurance types and marital statuses to database
' tables. Each class derives from XPLiteObject and keeps each value in a private field, and most
' setters go through SetPropertyValue so the owning Session records the change before a commit
' writes it. Objects are built either with a supplied Session, which is the path for new objects
' and the one that triggers AfterConstruction defaults, or with the parameterless constructor XPO
' uses when loading rows. Several classes expose a shared, lazily created FieldsClass whose
' OperandProperty members give property names for building criteria. Locations.SuburbPostcode is
' the one computed string, resolved by a lookup through a separate UnitOfWork on the default data
' layer.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Layout row keyed by an integer that XPO does not generate, because AutoGenerate is False, so
''' code that creates a Layout must assign a unique LayoutID itself before the object is committed.
''' </summary>
Public Class Layout
    Inherits XPLiteObject

    Private _layoutID As Integer
    <Key(AutoGenerate:=False)>
    Public Property LayoutID() As Integer
        Get
            Return _layoutID
        End Get
        Set(ByVal value As Integer)
            ' The key is written straight to the backing field rather than through
            ' SetPropertyValue, so assigning LayoutID raises no property-change notification,
            ' unlike the LayoutDetails setter below.
            _layoutID = value
        End Set
    End Property
    Private _layoutDetails As String
    Public Property LayoutDetails() As String
        Get
            Return _layoutDetails
        End Get
        Set(ByVal value As String)
            ' This setter raises change notification through SetPropertyValue. The column
            ' has the default string size because no Size attribute is given.
            SetPropertyValue("LayoutDetails", _layoutDetails, value)
        End Set
    End Property


    Public Sub New()
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    ''' <summary>
    ''' New layouts are created through this constructor, which ties the object to the given
    ''' session; the object is saved only when that session or unit of work commits.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is created from code.
        ' You may place your code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
    End Sub
End Class
''' <summary>
''' Location row whose Size attributes fix column widths when XPO builds the schema, for example 14
''' characters for LocationPhone and LocationFax and 3 for LocationAbbreviation; the integer key is
''' assigned by the caller, and the postcode is held as a bare Guid resolved on demand by
''' SuburbPostcode.
''' </summary>
Public Class Locations
    Inherits XPLiteObject

    Private fLocationID As Integer
    ''' <summary>
    ''' Key() with no arguments leaves AutoGenerate off, so LocationID must be set by the caller and
    ''' be unique among locations before the object is saved.
    ''' </summary>
    <Key()>
    Public Property LocationID As Integer
        Get
            Return fLocationID
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationID", fLocationID, value)
        End Set
    End Property


    Private fLocation As String
    <Size(50)>
    Public Property Location As String
        Get
            Return fLocation
        End Get
        Set(value As String)
            SetPropertyValue("Location", fLocation, value)
        End Set
    End Property


    Private fLocationAddressLine1 As String
    <Size(200)>
    Public Property LocationAddressLine1 As String
        Get
            Return fLocationAddressLine1
        End Get
        Set(value As String)
            SetPropertyValue("LocationAddressLine1", fLocationAddressLine1, value)
        End Set
    End Property


    Private fLocationAddressLine2 As String
    <Size(200)>
    Public Property LocationAddressLine2 As String
        Get
            Return fLocationAddressLine2
        End Get
        Set(value As String)
            SetPropertyValue("LocationAddressLine2", fLocationAddressLine2, value)
        End Set
    End Property


    Private fLocationPhone As String
    <Size(14)>
    Public Property LocationPhone As String
        Get
            Return fLocationPhone
        End Get
        Set(value As String)
            SetPropertyValue("LocationPhone", fLocationPhone, value)
        End Set
    End Property


    Private fLocationEmail As String
    <Size(50)>
    Public Property LocationEmail As String
        Get
            Return fLocationEmail
        End Get
        Set(value As String)
            SetPropertyValue("LocationEmail", fLocationEmail, value)
        End Set
    End Property


    Private fLocationFax As String
    <Size(14)>
    Public Property LocationFax As String
        Get
            Return fLocationFax
        End Get
        Set(value As String)
            SetPropertyValue("LocationFax", fLocationFax, value)
        End Set
    End Property


    ''' <summary>
    ''' The colour is stored as a plain integer, and no conversion to or from a colour type happens
    ''' in this class.
    ''' </summary>
    Private fLocationColour As Integer
    Public Property LocationColour As Integer
        Get
            Return fLocationColour
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationColour", fLocationColour, value)
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class advances either next-number counter; each is stored and returned
    ''' exactly as last assigned, so any code issuing numbers must read, increment and save the
    ''' value itself.
    ''' </summary>
    Private fLocationNextInvoiceNumber As Integer
    Public Property LocationNextInvoiceNumber As Integer
        Get
            Return fLocationNextInvoiceNumber
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationNextInvoiceNumber", fLocationNextInvoiceNumber, value)
        End Set
    End Property

    Private fLocationNextPaymentNumber As Integer
    Public Property LocationNextPaymentNumber As Integer
        Get
            Return fLocationNextPaymentNumber
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationNextPaymentNumber", fLocationNextPaymentNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the key of a Postcode row, but no association or foreign key is declared, so the
    ''' related row is found only by the explicit lookup in SuburbPostcode.
    ''' </summary>
    Private fPostcodeGUID As Guid

    Public Property PostcodeGUID As Guid
        Get
            Return fPostcodeGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("PostcodeGUID", fPostcodeGUID, value)
        End Set
    End Property

    Private fLocationInactive As Boolean
    Public Property LocationInactive As Boolean
        Get
            Return fLocationInactive
        End Get
        Set(value As Boolean)
            SetPropertyValue("LocationInactive", fLocationInactive, value)
        End Set
    End Property

    Private fLocationAbbreviation As String

    <Size(3)>
    Public Property LocationAbbreviation As String
        Get
            Return fLocationAbbreviation
        End Get
        Set(value As String)
            SetPropertyValue("LocationAbbreviation", fLocationAbbreviation, value)
        End Set
    End Property

    ''' <summary>
    ''' Backing field for SuburbPostcode; it is overwritten on every read, so it never serves as a
    ''' cache between reads.
    ''' </summary>
    Private _suburbPostcode As String
    ''' <summary>
    ''' Read-only and not decorated as persistent, so it is computed on each access and not stored
    ''' in the Locations table.
    ''' </summary>
    Public ReadOnly Property SuburbPostcode As String
        Get
            If IsDBNull(PostcodeGUID) = False Then
                ' The lookup runs in a new UnitOfWork on XpoDefault.DataLayer rather than this
                ' object's own Session, so it needs the default data layer configured, sees only
                ' committed data, and disposes the unit when the Using block ends; each read of
                ' the property repeats the query.
                Using unit As New UnitOfWork(XpoDefault.DataLayer)
                Dim p As Postcode = unit.GetObjectByKey(Of Postcode)(PostcodeGUID)
                If p IsNot Nothing Then
                    ' Joins suburb and postcode with one space, so a Postcode with Suburb
                    ' "Newtown" and Postcode_ "2042" yields "Newtown 2042".
                    _suburbPostcode = $"{p.Suburb} {p.Postcode_}"
                Else
                    ' An unmatched key yields an empty string rather than Nothing, so callers can
                    ' display the result without a null check.
                    _suburbPostcode = ""
                End If
                End Using
            Else
                _suburbPostcode = ""
            End If
            Return _suburbPostcode
        End Get
    End Property

    ''' <summary>
    ''' New locations are created through this constructor; the object is saved only when the
    ''' supplied session commits.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is created from code.
        ' You may place your code here.
    End Sub

    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here.
    Public Sub New()
        ' Binds the object to Session.DefaultSession instead of leaving it without a session.
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
    End Sub

    ''' <summary>
    ''' Shared across all Locations instances and created on first access by Fields, then reused for
    ''' every later call.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Shadows the inherited Fields member so that Locations.Fields returns this class's own
    ''' FieldsClass type.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Adds no operand properties of its own, so only members inherited from
    ''' PersistentBase.FieldsClass are available through Locations.Fields.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' The property-name argument becomes the prefix for nested names, letting this class
        ''' describe a Locations reference reached through another object's property.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
    End Class
End Class
''' <summary>
''' Medical condition row whose Guid key is held in a private field, with an aggregated one-to-many
''' association to ClientMedicalConditions.
''' </summary>
Public Class MedicalConditions
    Inherits XPLiteObject

    ''' <summary>
    ''' The key sits on a private field mapped to the MedicalConditionGUID column, so code can read
    ''' the key but has no public setter for it.
    ''' </summary>
    <Key(), Persistent("MedicalConditionGUID")>
    Private fMedicalConditionGUID As Guid
    ''' <summary>
    ''' PersistentAlias points criteria and sorting on MedicalConditionGUID at the private field, so
    ''' queries can use the public name even though the property itself is read-only.
    ''' </summary>
    <PersistentAlias("fMedicalConditionGUID")>
    Public ReadOnly Property MedicalConditionGUID As Guid
        Get
            Return fMedicalConditionGUID
        End Get
    End Property

    ''' <summary>
    ''' The column name and 200-character size are declared on the property while its backing field
    ''' is declared below it; NameOf keeps the name passed to SetPropertyValue in step if the
    ''' property is renamed.
    ''' </summary>
    <Persistent("MedicalConditionDescription"), Size(200)>
    Public Property MedicalConditionDescription As String
        Get
            Return fMedicalConditionDescription
        End Get
        Set(value As String)
            SetPropertyValue(NameOf(MedicalConditionDescription), fMedicalConditionDescription, value)
        End Set
    End Property


    Private fMedicalConditionDescription As String

    ''' <summary>
    ''' The association name must match the one declared on the ClientMedicalConditions side for XPO
    ''' to pair the two ends; Aggregated makes those child rows part of this object, so deleting a
    ''' medical condition deletes its ClientMedicalConditions too.
    ''' </summary>
    <Association("MedicalConditions-ClientMedicalConditions", GetType(ClientMedicalConditions)), Delayed, Aggregated>
    Public ReadOnly Property ClientMedicalConditions As XPCollection(Of ClientMedicalConditions)
        Get
            ' GetCollection returns the session-managed collection for the named association
            ' property, and the name passed must equal this property's name, which NameOf ensures.
            Return GetCollection(Of ClientMedicalConditions)(NameOf(ClientMedicalConditions))
        End Get
    End Property


    Public Sub New()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub


End Class
''' <summary>
''' Maintenance item row keyed by an integer that XPO auto-generates, so new objects get their
''' MaintenanceItemID only when they are saved.
''' </summary>
Public Class MaintenanceItems
    Inherits XPLiteObject

    Private fMaintenanceItemID As Integer
    ''' <summary>
    ''' Key(True) makes XPO assign the integer key, so code should not set MaintenanceItemID on a
    ''' new object and should not read it as final before the commit.
    ''' </summary>
    <Key(True)>
    Public Property MaintenanceItemID As Integer
        Get
            Return fMaintenanceItemID
        End Get
        Set(value As Integer)
            SetPropertyValue("MaintenanceItemID", fMaintenanceItemID, value)
        End Set
    End Property


    Private fMaintenanceItemDescription As String
    <Size(50)>
    Public Property MaintenanceItemDescription As String
        Get
            Return fMaintenanceItemDescription
        End Get
        Set(value As String)
            SetPropertyValue("MaintenanceItemDescription", fMaintenanceItemDescription, value)
        End Set
    End Property


    Private fAppComponent As String
    <Size(50)>
    Public Property AppComponent As String
        Get
            Return fAppComponent
        End Get
        Set(value As String)
            SetPropertyValue("AppComponent", fAppComponent, value)
        End Set
    End Property


    Private fMaintenanceItemDescriptionLong As String
    <Size(200)>
    Public Property MaintenanceItemDescriptionLong As String
        Get
            Return fMaintenanceItemDescriptionLong
        End Get
        Set(value As String)
            SetPropertyValue("MaintenanceItemDescriptionLong", fMaintenanceItemDescriptionLong, value)
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is created from code.
        ' You may place your code here.
    End Sub

    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here.
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
    End Sub
End Class
''' <summary>
''' Item catalogue row keyed by a Guid, with pricing, tax flags and consultation settings;
''' AfterConstruction fills in defaults for items created in code, and FieldsClass provides criteria
''' operands for most properties.
''' </summary>
Public Class Items
    Inherits XPLiteObject

    ''' <summary>
    ''' ItemCode is not the key, so nothing in this mapping prevents two items from sharing the same
    ''' code.
    ''' </summary>
    Private fItemCode As String
    <Size(50)>
    Public Property ItemCode As String
        Get
            Return fItemCode
        End Get
        Set(value As String)
            SetPropertyValue("ItemCode", fItemCode, value)
        End Set
    End Property


    Private fItemDescription As String
    <Size(50)>
    Public Property ItemDescription As String
        Get
            Return fItemDescription
        End Get
        Set(value As String)
            SetPropertyValue("ItemDescription", fItemDescription, value)
        End Set
    End Property


    Private fItemLongDescription As String
    ''' <summary>
    ''' Size(-1) declares an unlimited-length column, unlike the 50-character code and description.
    ''' </summary>
    <Size(-1)>
    Public Property ItemLongDescription As String
        Get
            Return fItemLongDescription
        End Get
        Set(value As String)
            SetPropertyValue("ItemLongDescription", fItemLongDescription, value)
        End Set
    End Property


    ''' <summary>
    ''' Whether this price already includes GST is recorded separately in SellPriceIncludesGST; no
    ''' calculation in this class combines the price with either GST flag.
    ''' </summary>
    Private fItemSellPrice As Decimal
    Public Property ItemSellPrice As Decimal
        Get
            Return fItemSellPrice
        End Get
        Set(value As Decimal)
            SetPropertyValue("ItemSellPrice", fItemSellPrice, value)
        End Set
    End Property


    Private fGSTApplicable As Boolean
    Public Property GSTApplicable As Boolean
        Get
            Return fGSTApplicable
        End Get
        Set(value As Boolean)
            SetPropertyValue("GSTApplicable", fGSTApplicable, value)
        End Set
    End Property


    Private fIsConsultationType As Boolean
    Public Property IsConsultationType As Boolean
        Get
            Return fIsConsultationType
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsConsultationType", fIsConsultationType, value)
        End Set
    End Property


    Private fIsSaleable As Boolean
    Public Property IsSaleable As Boolean
        Get
            Return fIsSaleable
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsSaleable", fIsSaleable, value)
        End Set
    End Property


    Private fSellPriceIncludesGST As Boolean
    Public Property SellPriceIncludesGST As Boolean
        Get
            Return fSellPriceIncludesGST
        End Get
        Set(value As Boolean)
            SetPropertyValue("SellPriceIncludesGST", fSellPriceIncludesGST, value)
        End Set
    End Property


    Private fConsultationTypeColour As Integer
    Public Property ConsultationTypeColour As Integer
        Get
            Return fConsultationTypeColour
        End Get
        Set(value As Integer)
            If value = Nothing Then value = 0
            SetPropertyValue("ConsultationTypeColour", fConsultationTypeColour, value)
        End Set
    End Property


    Private fDefaultConsultationDuration As Integer
    Public Property DefaultConsultationDuration As Integer
        Get
            Return fDefaultConsultationDuration
        End Get
        Set(value As Integer)
            If value = Nothing Then value = 0
            SetPropertyValue("DefaultConsultationDuration", fDefaultConsultationDuration, value)
        End Set
    End Property

    ''' <summary>
    ''' Key(True) lets XPO generate the Guid key, and AfterConstruction also assigns one so that a
    ''' newly created item has its key before it is first saved.
    ''' </summary>
    Private fItemGUID As Guid
    <Key(True)>
    Public Property ItemGUID As Guid
        Get
            Return fItemGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("ItemGUID", fItemGUID, value)
        End Set
    End Property


    ''' <summary>
    ''' AccountGUID and GSTCodeGUID are stored as bare Guids with no association, so XPO neither
    ''' loads the referenced rows nor checks that they exist.
    ''' </summary>
    Private fAccountGUID As Guid
    Public Property AccountGUID As Guid
        Get
            Return fAccountGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("AccountGUID", fAccountGUID, value)
        End Set
    End Property


    Private fGroupConsultation As Boolean
    Public Property GroupConsultation As Boolean
        Get
            Return fGroupConsultation
        End Get
        Set(value As Boolean)
            SetPropertyValue("GroupConsultation", fGroupConsultation, value)
        End Set
    End Property

    Private _gSTCodeGUID As Guid
    Public Property GSTCodeGUID As Guid
        Get
            Return _gSTCodeGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("GSTCodeGUID", _gSTCodeGUID, value)
        End Set
    End Property

    Private _accountingItemCode As String
    ''' <summary>
    ''' Limited to 30 characters, shorter than ItemCode, so a copied item code longer than 30
    ''' characters will not fit this column.
    ''' </summary>
    <Size(30)>
    Public Property AccountingItemCode As String
        Get
            Return _accountingItemCode
        End Get
        Set(value As String)
            SetPropertyValue("AccountingItemCode", _accountingItemCode, value)
        End Set
    End Property

    ''' <summary>
    ''' New items are created through this constructor, which leads XPO to run AfterConstruction and
    ''' apply the defaults set there.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here.
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' Runs only for objects created in code, not for rows loaded from the database, so loaded
    ''' items keep their stored values; because each default goes through a property setter, the new
    ''' object is marked as changed in its session.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Assigns a fresh Guid so the item can be referenced by key, for example from an invoice
        ' line's ItemGUID, before the first commit.
        ItemGUID = Guid.NewGuid
        ' New items start as saleable, individual (not group) consultation types.
        IsSaleable = True
        GroupConsultation = False
        IsConsultationType = True
        ' Uses the literal -64 as the starting colour value, which the property setter stores
        ' unchanged.
        ConsultationTypeColour = -64
        ' Both GST flags start False, so a new item is treated as having no GST until they are
        ' set.
        SellPriceIncludesGST = False
        GSTApplicable = False
    End Sub

    ''' <summary>
    ''' Lazily created on first access to Fields and then shared by every caller for the life of the
    ''' process.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Each operand property builds an OperandProperty from GetNestedName, which prefixes the
    ''' property name with any path passed to the constructor, so New FieldsClass("Item").ItemCode
    ''' names "Item.ItemCode" while Items.Fields.ItemCode names just "ItemCode".
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property ItemCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemCode"))
            End Get
        End Property
        Public ReadOnly Property ItemDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemDescription"))
            End Get
        End Property
        Public ReadOnly Property ItemLongDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemLongDescription"))
            End Get
        End Property
        Public ReadOnly Property ItemSellPrice() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemSellPrice"))
            End Get
        End Property
        Public ReadOnly Property GSTApplicable() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GSTApplicable"))
            End Get
        End Property
        Public ReadOnly Property IsConsultationType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("IsConsultationType"))
            End Get
        End Property
        Public ReadOnly Property IsSaleable() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("IsSaleable"))
            End Get
        End Property
        Public ReadOnly Property SellPriceIncludesGST() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SellPriceIncludesGST"))
            End Get
        End Property
        Public ReadOnly Property ConsultationTypeColour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ConsultationTypeColour"))
            End Get
        End Property
        Public ReadOnly Property DefaultConsultationDuration() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DefaultConsultationDuration"))
            End Get
        End Property
        Public ReadOnly Property ItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemGUID"))
            End Get
        End Property
        Public ReadOnly Property AccountGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AccountGUID"))
            End Get
        End Property
        Public ReadOnly Property GroupConsultation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GroupConsultation"))
            End Get
        End Property
        Public ReadOnly Property GSTCodeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GSTCodeGUID"))
            End Get
        End Property
    End Class
End Class
''' <summary>
''' Invoice line row keyed by a Guid, storing the line's price, discount, GST amount and quantity as
''' entered, with an association to a GeneralLedger record and bare Guid references to the item,
''' appointment and referenced client.
''' </summary>
Public Class InvoicesItems
    Inherits XPLiteObject

    ''' <summary>
    ''' Price, discount and GST amount are stored independently; nothing here derives one from the
    ''' others or from ItemQuantity, so any line total must be computed by the caller.
    ''' </summary>
    Private fInvoiceItemSellPrice As Decimal
    Public Property InvoiceItemSellPrice As Decimal
        Get
            Return fInvoiceItemSellPrice
        End Get
        Set(value As Decimal)
            SetPropertyValue("InvoiceItemSellPrice", fInvoiceItemSellPrice, value)
        End Set
    End Property


    Private fItemDiscount As Decimal
    Public Property ItemDiscount As Decimal
        Get
            Return fItemDiscount
        End Get
        Set(value As Decimal)
            SetPropertyValue("ItemDiscount", fItemDiscount, value)
        End Set
    End Property


    Private fItemGSTAmount As Decimal
    Public Property ItemGSTAmount As Decimal
        Get
            Return fItemGSTAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("ItemGSTAmount", fItemGSTAmount, value)
        End Set
    End Property


    Private fItemQuantity As Integer
    Public Property ItemQuantity As Integer
        Get
            Return fItemQuantity
        End Get
        Set(value As Integer)
            SetPropertyValue("ItemQuantity", fItemQuantity, value)
        End Set
    End Property


    ''' <summary>
    ''' Holds a copy of the item's code on the line, so later changes to the Items row do not alter
    ''' what this line stores.
    ''' </summary>
    Private fInvoiceItemCode As String
    <Size(50)>
    Public Property InvoiceItemCode As String
        Get
            Return fInvoiceItemCode
        End Get
        Set(value As String)
            SetPropertyValue("InvoiceItemCode", fInvoiceItemCode, value)
        End Set
    End Property


    Private fInvoiceItemGUID As Guid
    ''' <summary>
    ''' XPO generates this Guid key, and AfterConstruction here does not assign one, unlike Items.
    ''' </summary>
    <Key(True)>
    Public Property InvoiceItemGUID As Guid
        Get
            Return fInvoiceItemGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("InvoiceItemGUID", fInvoiceItemGUID, value)
        End Set
    End Property


    Private fInvoiceItemDescription As String
    ''' <summary>
    ''' Allows 250 characters, more than the 50 allowed for Items.ItemDescription, so a line
    ''' description can extend the item's own text.
    ''' </summary>
    <Size(250)>
    Public Property InvoiceItemDescription As String
        Get
            Return fInvoiceItemDescription
        End Get
        Set(value As String)
            SetPropertyValue("InvoiceItemDescription", fInvoiceItemDescription, value)
        End Set
    End Property


    Private fInvoiceItemAppointmentGUID As Guid
    Public Property InvoiceItemAppointmentGUID As Guid
        Get
            Return fInvoiceItemAppointmentGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("InvoiceItemAppointmentGUID", fInvoiceItemAppointmentGUID, value)
        End Set
    End Property


    ''' <summary>
    ''' Reference held as an object rather than a Guid, so XPO loads the related GeneralLedger row
    ''' on demand and keeps both ends of the association in step.
    ''' </summary>
    Private fGeneralLedger As GeneralLedger
    ''' <summary>
    ''' Persistent("GLGUID") stores the reference in a column named GLGUID, NoForeignKey stops XPO
    ''' from creating a database foreign-key constraint for it, and the association name must match
    ''' the collection declared on GeneralLedger.
    ''' </summary>
    <Persistent("GLGUID"), NoForeignKey, Association("GeneralLedger-InvoicesItems")>
    Public Property GeneralLedger As GeneralLedger
        Get
            Return fGeneralLedger
        End Get
        Set(value As GeneralLedger)
            SetPropertyValue("GeneralLedger", fGeneralLedger, value)
        End Set
    End Property

    ''' <summary>
    ''' Stores the Items key as a plain Guid with no association, so the line keeps its value even
    ''' if the item is later removed.
    ''' </summary>
    Private fItemGUID As Guid
    Public Property ItemGUID As Guid
        Get
            Return fItemGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("ItemGUID", fItemGUID, value)
        End Set
    End Property

    Private fInvoiceItemReferencedClientGUID As Guid
    Public Property InvoiceItemReferencedClientGUID As Guid
        Get
            Return fInvoiceItemReferencedClientGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("InvoiceItemReferencedClientGUID", fInvoiceItemReferencedClientGUID, value)
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here.
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Shared FieldsClass instance, created on first use and then returned to every caller.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property InvoiceItemSellPrice() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InvoiceItemSellPrice"))
            End Get
        End Property
        Public ReadOnly Property ItemDiscount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemDiscount"))
            End Get
        End Property
        Public ReadOnly Property ItemGSTAmount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemGSTAmount"))
            End Get
        End Property
        Public ReadOnly Property ItemQuantity() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemQuantity"))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InvoiceItemCode"))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InvoiceItemGUID"))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InvoiceItemDescription"))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemAppointmentGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InvoiceItemAppointmentGUID"))
            End Get
        End Property
        ''' <summary>
        ''' Named GLGUID after the column but built from the property name "GeneralLedger", because
        ''' criteria refer to persistent properties rather than column names.
        ''' </summary>
        Public ReadOnly Property GLGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GeneralLedger"))
            End Get
        End Property
        Public ReadOnly Property ItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemGUID"))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemReferencedClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InvoiceItemReferencedClientGUID"))
            End Get
        End Property
    End Class
End Class
Public Class InsuranceType
    Inherits XPLiteObject

    Private fInsuranceTypeID As Integer
    <Key(True)>
    Public Property InsuranceTypeID As Integer
        Get
            Return fInsuranceTypeID
        End Get
        Set(value As Integer)
            SetPropertyValue("InsuranceTypeID", fInsuranceTypeID, value)
        End Set
    End Property


    Private fInsuranceType_ As String
    ''' <summary>
    ''' The trailing underscore sits on the property, while Persistent maps it to a column named
    ''' InsuranceType, so the database column carries the plain name.
    ''' </summary>
    <Size(50), Persistent("InsuranceType")>
    Public Property InsuranceType_ As String
        Get
            Return fInsuranceType_
        End Get
        Set(value As String)
            SetPropertyValue("InsuranceType_", fInsuranceType_, value)
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is created from code.
        ' You may place your code here.
    End Sub

    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here.
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
    End Sub

    ''' <summary>
    ''' Shared FieldsClass instance, created on first use and then returned to every caller.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property InsuranceTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InsuranceTypeID"))
            End Get
        End Property
        ''' <summary>
        ''' Uses the property name InsuranceType_ rather than the column name InsuranceType, since
        ''' criteria resolve properties, not columns.
        ''' </summary>
        Public ReadOnly Property InsuranceType_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InsuranceType_"))
            End Get
        End Property
    End Class
End Class
''' <summary>
''' Marital status lookup row keyed by a Guid that XPO generates on save, with one 50-character name
''' column.
''' </summary>
Public Class MaritalStatus
    Inherits XPLiteObject

    Private fMaritalStatusGUID As Guid
    <Key(True)>
    Public Property MaritalStatusGUID As Guid
        Get
            Return fMaritalStatusGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("MaritalStatusGUID", fMaritalStatusGUID, value)
        End Set
    End Property


    Private fMaritalStatus_ As String
    ''' <summary>
    ''' As with InsuranceType, the property name carries an underscore while the column is stored as
    ''' MaritalStatus.
    ''' </summary>
    <Size(50), Persistent("MaritalStatus")>
    Public Property MaritalStatus_ As String
        Get
            Return fMaritalStatus_
        End Get
        Set(value As String)
            SetPropertyValue("MaritalStatus_", fMaritalStatus_, value)
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is created from code.
        ' You may place your code here.
    End Sub

    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here.
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
    End Sub

    ''' <summary>
    ''' Shared FieldsClass instance, created on first use and then returned to every caller.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property MaritalStatusGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaritalStatusGUID"))
            End Get
        End Property
        ''' <summary>
        ''' Criteria on the status name must use MaritalStatus_, the property name, which this
        ''' operand supplies.
        ''' </summary>
        Public ReadOnly Property MaritalStatus_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaritalStatus_"))
            End Get
        End Property
    End Class
End Class
End Namespace
