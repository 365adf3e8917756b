' Persists one database field mapping. For a practitioner type and a table, it records the field's
' stored name, display name, numeric type code, a user-defined name and whether the field is in
' use. Each setter stores its value through XPO's SetPropertyValue so the owning Session tracks
' the change. The shared Fields object builds criteria operands under the same property names, so
' queries stay in step with the persisted members. Objects belong to a Session, which is either
' passed in or is the default session.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System
Imports System.ComponentModel

Namespace Data
    ''' <summary>
    ''' Derives from XPLiteObject, so the table gets no optimistic-locking or deferred-deletion
    ''' service columns, and deleting an object removes its row outright.
    ''' </summary>
    Public Class DBFieldMapping
        Inherits XPLiteObject

        Private fDBFieldMappingID As Integer
        <Key(True)>
        Public Property DBFieldMappingID() As Integer
            Get
                Return fDBFieldMappingID
            End Get
            Set(ByVal value As Integer)
                ' SetPropertyValue compares the old and new values, writes the backing field
                ' passed by reference and raises change notification only when they differ. The
                ' name string must equal the property name or the change is reported under the
                ' wrong member.
                SetPropertyValue("DBFieldMappingID", fDBFieldMappingID, value)

            End Set
        End Property

        Private fPractitionerTypeID As Integer
        Public Property PractitionerTypeID() As Integer
            Get
                Return fPractitionerTypeID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("PractitionerTypeID", fPractitionerTypeID, value)

            End Set
        End Property

        Private fDBTableID As Integer
        Public Property DBTableID() As Integer
            Get
                Return fDBTableID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DBTableID", fDBTableID, value)

            End Set
        End Property

        Private fDBFieldName As String
        Public Property DBFieldName() As String
            Get
                Return fDBFieldName
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DBFieldName", fDBFieldName, value)

            End Set
        End Property

        Private fDBFriendlyFieldName As String
        Public Property DBFriendlyFieldName() As String
            Get
                Return fDBFriendlyFieldName
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DBFriendlyFieldName", fDBFriendlyFieldName, value)

            End Set
        End Property

        ''' <summary>
        ''' Stored as a plain integer code; nothing here restricts its range, so every reader and
        ''' writer must agree on the codes.
        ''' </summary>
        Private fDBFieldType As Integer
        Public Property DBFieldType() As Integer
            Get
                Return fDBFieldType
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DBFieldType", fDBFieldType, value)

            End Set
        End Property

        Private fUserDefinedFieldName As String
        Public Property UserDefinedFieldName() As String
            Get
                Return fUserDefinedFieldName
            End Get
            Set(ByVal value As String)
                SetPropertyValue("UserDefinedFieldName", fUserDefinedFieldName, value)

            End Set
        End Property

        ''' <summary>
        ''' Stored as a boolean column; a new object starts as False because AfterConstruction sets
        ''' no default.
        ''' </summary>
        Private fDBFieldInUse As Boolean
        Public Property DBFieldInUse() As Boolean
            Get
                Return fDBFieldInUse
            End Get
            Set(ByVal value As Boolean)
                SetPropertyValue("DBFieldInUse", fDBFieldInUse, value)

            End Set
        End Property


        ''' <summary>
        ''' XPO uses this constructor both to load existing rows and to create new objects in the
        ''' given session.
        ''' </summary>
        Public Sub New(ByVal session As Session)
            MyBase.New(session)

        End Sub
        ''' <summary>
        ''' Binds the object to Session.DefaultSession, so it only fits code that relies on that
        ''' shared session.
        ''' </summary>
        Public Sub New()
            MyBase.New(Session.DefaultSession)
        End Sub
        ''' <summary>
        ''' XPO runs this only for newly created objects, not for ones loaded from the database, so
        ''' defaults for new rows belong here.
        ''' </summary>
        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()

        End Sub


        Private Shared _Fields As FieldsClass
        ''' <summary>
        ''' Created on first access and reused afterwards. This root instance has no prefix, so its
        ''' operands name the properties directly.
        ''' </summary>
        Public Shared ReadOnly Property Fields() As FieldsClass
            Get
                If Object.ReferenceEquals(_Fields, Nothing) Then
                    _Fields = New FieldsClass()
                End If
                Return _Fields
            End Get
        End Property



        Public Class FieldsClass
            Inherits DevExpress.Xpo.PersistentBase.FieldsClass
            Public Sub New()
            End Sub
            ''' <summary>
            ''' The prefix is a property path. GetNestedName then joins it to each member name, so a
            ''' prefix of "Mapping" gives "Mapping.DBFieldName".
            ''' </summary>
            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            Public ReadOnly Property DBFieldMappingID() As OperandProperty
                Get
                    ' Returns a new operand on every call. With no prefix the name is
                    ' "DBFieldMappingID"; with a prefix it becomes that prefix followed by
                    ' ".DBFieldMappingID".
                    Return New OperandProperty(GetNestedName("DBFieldMappingID"))
                End Get
            End Property
            Public ReadOnly Property PractitionerTypeID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("PractitionerTypeID"))
                End Get
            End Property
            Public ReadOnly Property DBTableID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBTableID"))
                End Get
            End Property
            Public ReadOnly Property DBFieldName() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBFieldName"))
                End Get
            End Property
            Public ReadOnly Property DBFriendlyFieldName() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBFriendlyFieldName"))
                End Get
            End Property
            Public ReadOnly Property DBFieldType() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBFieldType"))
                End Get
            End Property
            Public ReadOnly Property UserDefinedFieldName() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("UserDefinedFieldName"))
                End Get
            End Property
            Public ReadOnly Property DBFieldInUse() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBFieldInUse"))
                End Get
            End Property

        End Class

    End Class

End Namespace
