' Persists one selectable entry of a custom list, with a name of up to 255 characters and the
' owning list's Guid in an indexed, non-unique column. XPO does not generate its key:
' AfterConstruction gives each newly created item a fresh Guid, while items loaded from the
' database keep their stored key. The nested FieldsClass and the shared Fields instance provide
' criteria operands for the key, the list link and the name.
Imports System.ComponentModel
Imports DevExpress.Xpo

Namespace Data

    Public Partial Class CustomListItem
        Inherits XPLiteObject

        Public Sub New()
            MyBase.New()

        End Sub

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
            ' Without this, a new item would keep the Guid type's default as its key, because the
            ' Key attribute here does not ask XPO to generate one.
            CustomListItemGUID = Guid.NewGuid
        End Sub


        Private _customListItemGUID As Guid
        ''' <summary>
        ''' This setter writes the field directly instead of calling SetPropertyValue, so setting
        ''' it raises no Changed event.
        ''' </summary>
        <Key>
        Public Property CustomListItemGUID As Guid
            Get
                Return _customListItemGUID
            End Get
            Set(value As Guid)
                _customListItemGUID = value
            End Set
        End Property

        ''' <summary>
        ''' Many items share one list's Guid, hence the non-unique index, which supports filtering
        ''' all items of one list through the CustomListGUID operand.
        ''' </summary>
        Private _customListGUID As Guid
        <Indexed(Unique:=False)>
        Public Property CustomListGUID As Guid
            Get
                Return _customListGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("CustomListGUID", _customListGUID, value)
            End Set
        End Property

        Private _itemName As String
        <Size(255)>
        Public Property ItemName As String
            Get
                Return _itemName
            End Get
            Set(value As String)
                SetPropertyValue("ItemName", _itemName, value)
            End Set
        End Property

        Shared _fields As FieldsClass
        Public Shadows Shared ReadOnly Property Fields As FieldsClass
            Get
                ' Built on first access and reused after that, and its paths start at this class.
                If (_fields Is Nothing) Then
                    _fields = New FieldsClass
                End If
                Return _fields
            End Get
        End Property

        Public Class FieldsClass
            Inherits PersistentBase.FieldsClass

            Public Sub New()
            End Sub

            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            ''' <summary>
            ''' Since the key is a plain Key property rather than an aliased field, this operand
            ''' names the property directly.
            ''' </summary>
            Public ReadOnly Property CustomListItemGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CustomListItemGUID"))
                End Get
            End Property

            Public ReadOnly Property CustomListGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CustomListGUID"))
                End Get
            End Property

            Public ReadOnly Property ItemName As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ItemName"))
                End Get
            End Property

        End Class
    End Class


End Namespace
