' Maps a postcode row for XPO: a GUID key assigned at construction, a suburb name, the postcode
' text, and a reference to its StateRegion stored in column StateID. StateText reads the region's
' name through that reference and gives an empty string when none is set. A shared Fields helper
' builds OperandProperty paths for criteria, including one for the field name behind the key.
Imports DevExpress.Xpo

Namespace Data

Public Class Postcode
    Inherits DevExpress.Xpo.XPLiteObject


    ''' <summary>
    ''' The key sits on the private field with a plain Key attribute, so XPO does not generate it;
    ''' AfterConstruction supplies it instead.
    ''' </summary>
    <Key, Persistent("PostcodeGUID")> _
    Private fPostcodeGUID As Guid

    ''' <summary>
    ''' This read-only alias lets code and criteria use PostcodeGUID while the field stays private.
    ''' </summary>
    <PersistentAlias("fPostcodeGUID")> _
    Public ReadOnly Property PostcodeGUID() As Guid
        Get
            Return fPostcodeGUID
        End Get
    End Property


    ''' <summary>
    ''' An association to Address rows. NoForeignKey tells XPO not to create a database foreign key
    ''' constraint for it.
    ''' </summary>
    <Association("Postcode-Addresses"), NoForeignKey(), Delayed()> _
    Public ReadOnly Property Addresses() As XPCollection(Of Address)
        Get
            Return Nothing
        End Get
    End Property


    Private fSuburb As String

    <Size(50)> _
    Public Property Suburb() As String
        Get
            Return fSuburb
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Suburb", fSuburb, value)
        End Set
    End Property


    Private _stateRegions As StateRegion

    ''' <summary>
    ''' Returns "" rather than Nothing when no StateRegion is set; otherwise it returns the
    ''' StateRegion member of the referenced region.
    ''' </summary>
    Public ReadOnly Property StateText() As String
        Get
            If _stateRegions Is Nothing Then
                Return ""
            End If
            Return _stateRegions.StateRegion
        End Get
    End Property


    ''' <summary>
    ''' Saved as the referenced region's key in column StateID, and paired with the association of
    ''' the same name on StateRegion.
    ''' </summary>
    <Persistent("StateID"), Association("StateRegion-Postcode")> _
    Public Property StateRegion() As StateRegion
        Get
            Return _stateRegions
        End Get
        Set(value As StateRegion)
            SetPropertyValue("StateRegion", _stateRegions, value)
        End Set
    End Property


    Private fPostcode_ As String

    ''' <summary>
    ''' The Postcode_ property maps to column Postcode, and SetPropertyValue and criteria use the
    ''' underscored name.
    ''' </summary>
    <Persistent("Postcode"), Size(10)> _
    Public Property Postcode_() As String
        Get
            Return fPostcode_
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Postcode_", fPostcode_, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Runs for newly created objects, giving each one a fresh GUID before it is saved.
        fPostcodeGUID = Guid.NewGuid
    End Sub


    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _fields Is Nothing Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub


        ''' <summary>
        ''' Builds a path to the private field name, alongside the PostcodeGUID alias path below it.
        ''' </summary>
        Public ReadOnly Property fPostcodeGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("fPostcodeGUID"))
            End Get
        End Property

        Public ReadOnly Property PostcodeGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PostcodeGUID"))
            End Get
        End Property

        Public ReadOnly Property Addresses() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Addresses"))
            End Get
        End Property

        Public ReadOnly Property Referrers() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Referrers"))
            End Get
        End Property

        Public ReadOnly Property Suburb() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Suburb"))
            End Get
        End Property

        Public ReadOnly Property StateText() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("StateText"))
            End Get
        End Property

        ''' <summary>
        ''' Returns a plain OperandProperty rather than a nested FieldsClass, so a path into the
        ''' region's members has to be written out as text.
        ''' </summary>
        Public ReadOnly Property StateRegion() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("StateRegion"))
            End Get
        End Property

        Public ReadOnly Property Postcode_() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Postcode_"))
            End Get
        End Property

    End Class

    Private Shared _fields As FieldsClass
End Class
End Namespace
