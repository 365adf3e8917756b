' Persists one recorded answer for a custom list field: the field, client, consultation and chosen
' item it belongs to, plus the checkbox, notes and date values. All four links are plain Guid
' columns, the first three indexed, so a value is found by filtering on those Guids rather than by
' following object references. The key is an XPO-generated Guid in a private field exposed
' read-only. FieldsClass, reached through the shared Fields instance, supplies the operands for
' building those filters.
Imports System.ComponentModel
Imports DevExpress.Xpo

Namespace Data

    Partial Public Class CustomListValue
        Inherits XPLiteObject

        ''' <summary>
        ''' Key(True) and PersistentAttribute on the field let XPO generate the Guid and store it
        ''' under CustomListValueGUID without a public setter.
        ''' </summary>
        <Key(True), PersistentAttribute("CustomListValueGUID")>
        Private _customListValueGUID As Guid
        Public ReadOnly Property CustomListValueGUID As Guid
            Get
                Return _customListValueGUID
            End Get
        End Property

        Private _customListFieldGUID As Guid
        ''' <summary>
        ''' The index is non-unique because many value rows can carry the same field Guid.
        ''' </summary>
        <Indexed(Unique:=False)>
        Public Property CustomListFieldGUID As Guid
            Get
                Return _customListFieldGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("CustomListFieldGUID", _customListFieldGUID, value)
            End Set
        End Property

        Private _clientGUID As Guid
        ''' <summary>
        ''' Indexed so that all values of one client can be read with a single filter on this
        ''' column.
        ''' </summary>
        <Indexed(Unique:=False)>
        Public Property ClientGUID As Guid
            Get
                Return _clientGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("ClientGUID", _clientGUID, value)
            End Set
        End Property

        Private _consultationGUID As Guid
        ''' <summary>
        ''' Indexed like the client link, so values can also be narrowed to one consultation.
        ''' </summary>
        <Indexed(Unique:=False)>
        Public Property ConsultationGUID As Guid
            Get
                Return _consultationGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("ConsultationGUID", _consultationGUID, value)
            End Set
        End Property

        Private _customListItemGUID As Guid

        ''' <summary>
        ''' Names the chosen CustomListItem, and unlike the other three links this column has no
        ''' index.
        ''' </summary>
        Public Property CustomListItemGUID As Guid
            Get
                Return _customListItemGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("CustomListItemGUID", _customListItemGUID, value)
            End Set
        End Property

        ''' <summary>
        ''' Both checkbox values start as False on a new row, because no initializer and nothing in
        ''' AfterConstruction sets them.
        ''' </summary>
        Private _valueCheckbox1 As Boolean
        Public Property ValueCheckbox1 As Boolean
            Get
                Return _valueCheckbox1
            End Get
            Set(value As Boolean)
                SetPropertyValue("ValueCheckbox1", _valueCheckbox1, value)
            End Set
        End Property

        Private _valueCheckbox2 As Boolean
        Public Property ValueCheckbox2 As Boolean
            Get
                Return _valueCheckbox2
            End Get
            Set(value As Boolean)
                SetPropertyValue("ValueCheckbox2", _valueCheckbox2, value)
            End Set
        End Property

        Private _valueNotes As String
        ''' <summary>
        ''' The column size caps notes at 1000 characters.
        ''' </summary>
        <Size(1000)>
        Public Property ValueNotes As String
            Get
                Return _valueNotes
            End Get
            Set(value As String)
                SetPropertyValue("ValueNotes", _valueNotes, value)
            End Set
        End Property

        Private _valueDate As Date
        ''' <summary>
        ''' Holds DateTime.MinValue until it is set, because nothing in this class assigns it.
        ''' </summary>
        Public Property ValueDate As Date
            Get
                Return _valueDate
            End Get
            Set(value As Date)
                SetPropertyValue("ValueDate", _valueDate, value)
            End Set
        End Property


        Public Sub New()
            MyBase.New()

        End Sub

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        ''' <summary>
        ''' Unlike CustomListField, nothing is reset here, so a new value row keeps its type
        ''' defaults until the caller fills in the links and values.
        ''' </summary>
        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
        End Sub

        Shared _fields As FieldsClass
        Public Shadows Shared ReadOnly Property Fields As FieldsClass
            Get
                ' Created on first access and shared by every later caller.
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
            ''' Each operand can be compared with a Guid to build a filter; for example, combining
            ''' ClientGUID and CustomListFieldGUID comparisons selects one client's answers to one
            ''' field.
            ''' </summary>
            Public ReadOnly Property CustomListFieldGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CustomListFieldGUID"))
                End Get
            End Property

            Public ReadOnly Property ClientGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ClientGUID"))
                End Get
            End Property

            Public ReadOnly Property ConsultationGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ConsultationGUID"))
                End Get
            End Property

            Public ReadOnly Property CustomListItemGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CustomListItemGUID"))
                End Get
            End Property

            Public ReadOnly Property ValueCheckbox1 As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ValueCheckbox1"))
                End Get
            End Property

            Public ReadOnly Property ValueCheckbox2 As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ValueCheckbox2"))
                End Get
            End Property

            Public ReadOnly Property ValueNotes As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ValueNotes"))
                End Get
            End Property

            Public ReadOnly Property ValueDate As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ValueDate"))
                End Get
            End Property

        End Class
    End Class
End Namespace
