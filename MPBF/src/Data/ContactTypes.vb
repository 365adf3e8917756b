Imports System.ComponentModel
Imports DevExpress.Xpo


Namespace Data

    Public Partial Class ContactTypes
        Inherits DevExpress.Xpo.XPLiteObject

        Private fContactTypeID As Int32
        ''' <summary>
        ''' Key(True) has XPO generate the identity value itself, so a new object reports zero here
        ''' until it is saved.
        ''' </summary>
        <Key(True)> _
        Public Property ContactTypeID As Int32
            Get
                Return fContactTypeID
            End Get
            Set(ByVal Value As Int32)
                ' SetPropertyValue assigns the field and raises the change notification the
                ' session relies on to know what to write.
                SetPropertyValue(Of Int32)("ContactTypeID", fContactTypeID, Value)
            End Set
        End Property

        Private fContactType As String
        <Size(50)> _
        Public Property ContactType As String
            Get
                Return fContactType
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("ContactType", fContactType, Value)
            End Set
        End Property

        ''' <summary>
        ''' XPO pairs this collection with Contacts.ContactTypes by the exact association string,
        ''' and NoForeignKey stops it from creating a database constraint for the link.
        ''' </summary>
        <Association("ContactTypes-Contacts", GetType(Contacts))> _
        <NoForeignKey> _
        Public ReadOnly Property Contacts As XPCollection(Of Contacts)
            Get
                Return Nothing
            End Get
        End Property

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Public Sub New()
            ' Objects built without a session argument belong to Session.DefaultSession, so their
            ' loading and saving go through that shared session.
            MyBase.New(Session.DefaultSession)
        End Sub

        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()

        End Sub

        Shared _Fields As FieldsClass
        Public Shadows Shared ReadOnly Property Fields As FieldsClass
            Get
                ' Built on first access and reused after that; it has no property name, so the
                ' paths it returns start at this class.
                If (_Fields Is Nothing) Then
                    _Fields = New FieldsClass
                End If
                Return _Fields
            End Get

        End Property

        Public Partial Class FieldsClass
            Inherits PersistentBase.FieldsClass

            Public Sub New()
            End Sub

            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            Public ReadOnly Property ContactTypeID As DevExpress.Data.Filtering.OperandProperty
                Get
                    ' GetNestedName adds the owner's path: at the root this gives "ContactTypeID",
                    ' and through Contacts.Fields.ContactTypes it gives
                    ' "ContactTypes.ContactTypeID".
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ContactTypeID"))
                End Get
            End Property

            Public ReadOnly Property ContactType As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ContactType"))
                End Get
            End Property

            Public ReadOnly Property Contacts As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Contacts"))
                End Get
            End Property

        End Class

    End Class

End Namespace
