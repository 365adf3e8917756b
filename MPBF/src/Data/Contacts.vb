' Persists one contact event against a client: when it happened, the message text, letter and SMS
' tracking values, a stored document path and a reminder date. It links to a ContactTypes row
' through the ContactTypeID column and to a Client through the ClientGUID column, both as XPO
' associations without database foreign keys. The primary key is a Guid held in a private field
' and exposed read-only, with a persistent alias so criteria can still name it. FieldsClass turns
' each property into a criteria operand, and for the two references it returns the other class's
' FieldsClass so paths can continue into the related object.
Imports System.ComponentModel
Imports DevExpress.Xpo


Namespace Data

    Public Partial Class Contacts
        Inherits DevExpress.Xpo.XPLiteObject

        ''' <summary>
        ''' Holds the contact type object, but PersistentAttribute stores only that row's integer
        ''' key in the ContactTypeID column.
        ''' </summary>
        Private fContactTypes As ContactTypes
        ''' <summary>
        ''' The association name must match the one on ContactTypes.Contacts exactly, since XPO
        ''' pairs the two ends by this string.
        ''' </summary>
        <Association("ContactTypes-Contacts")> _
        <PersistentAttribute("ContactTypeID")> _
        <NoForeignKey> _
        Public Property ContactTypes As ContactTypes
            Get
                Return fContactTypes
            End Get
            Set(ByVal Value As ContactTypes)
                ' Assigning through SetPropertyValue lets the session track the change in
                ' reference, so the ContactTypeID column is written on save.
                SetPropertyValue(Of ContactTypes)("ContactTypes", fContactTypes, Value)
            End Set
        End Property

        ''' <summary>
        ''' The date and the time of the contact are kept as two separate DateTime columns rather
        ''' than one.
        ''' </summary>
        Private fContactDate As DateTime
        Public Property ContactDate As DateTime
            Get
                Return fContactDate
            End Get
            Set(ByVal Value As DateTime)
                SetPropertyValue(Of DateTime)("ContactDate", fContactDate, Value)
            End Set
        End Property

        Private fContactTime As DateTime
        Public Property ContactTime As DateTime
            Get
                Return fContactTime
            End Get
            Set(ByVal Value As DateTime)
                SetPropertyValue(Of DateTime)("ContactTime", fContactTime, Value)
            End Set
        End Property

        Private fMessageDetail As String
        ''' <summary>
        ''' Unlimited size maps to the provider's large-text column type, so message bodies are not
        ''' cut at a fixed width.
        ''' </summary>
        <Size(SizeAttribute.Unlimited)> _
        Public Property MessageDetail As String
            Get
                Return fMessageDetail
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("MessageDetail", fMessageDetail, Value)
            End Set
        End Property

        Private fLetterID As Int32
        Public Property LetterID As Int32
            Get
                Return fLetterID
            End Get
            Set(ByVal Value As Int32)
                SetPropertyValue(Of Int32)("LetterID", fLetterID, Value)
            End Set
        End Property

        Private fSMSMsgID As String
        <Size(50)> _
        Public Property SMSMsgID As String
            Get
                Return fSMSMsgID
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("SMSMsgID", fSMSMsgID, Value)
            End Set
        End Property

        Private fSMSSessionID As String
        <Size(50)> _
        Public Property SMSSessionID As String
            Get
                Return fSMSSessionID
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("SMSSessionID", fSMSSessionID, Value)
            End Set
        End Property

        Private fSMSResult As Int32
        Public Property SMSResult As Int32
            Get
                Return fSMSResult
            End Get
            Set(ByVal Value As Int32)
                SetPropertyValue(Of Int32)("SMSResult", fSMSResult, Value)
            End Set
        End Property

        ''' <summary>
        ''' Key(True) has XPO generate the Guid for new objects, and PersistentAttribute on the
        ''' private field maps it to the ContactGUID column, so no public setter is needed.
        ''' </summary>
        <Key(True)> _
        <PersistentAttribute("ContactGUID")> _
        Private fContactGUID As Guid
        ''' <summary>
        ''' PersistentAlias points this read-only property at the field, so criteria and sorting can
        ''' name ContactGUID even though the property has no setter.
        ''' </summary>
        <PersistentAlias("fContactGUID")> _
        Public ReadOnly Property ContactGUID As Guid
            Get
                Return fContactGUID
            End Get
        End Property


        ''' <summary>
        ''' The Client reference is saved as that client's key in the ClientGUID column, and the
        ''' association name Client-Contacts ties it to the collection on the Client side.
        ''' </summary>
        Private f_client As Client
        <PersistentAttribute("ClientGUID")> _
        <NoForeignKey()> _
        <Association("Client-Contacts")> _
        Public Property Client As Client
            Get
                Return f_client
            End Get
            Set(ByVal Value As Client)
                SetPropertyValue(Of Client)("Client", f_client, Value)
            End Set
        End Property

        Private fDocumentLocation As String
        <Size(200)> _
        Public Property DocumentLocation As String
            Get
                Return fDocumentLocation
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("DocumentLocation", fDocumentLocation, Value)
            End Set
        End Property

        ''' <summary>
        ''' Elapsed time is stored as text of at most 20 characters, not as a number or TimeSpan, so
        ''' arithmetic on it needs parsing first.
        ''' </summary>
        Private fTimeElapsed As String
        <Size(20)> _
        Public Property TimeElapsed As String
            Get
                Return fTimeElapsed
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("TimeElapsed", fTimeElapsed, Value)
            End Set
        End Property

        Private fReminderAppointmentDate As DateTime
        Public Property ReminderAppointmentDate As DateTime
            Get
                Return fReminderAppointmentDate
            End Get
            Set(ByVal Value As DateTime)
                SetPropertyValue(Of DateTime)("ReminderAppointmentDate", fReminderAppointmentDate, Value)
            End Set
        End Property

        ''' <summary>
        ''' Binds the object to the given session; its loading, change tracking and saving then run
        ''' through that session.
        ''' </summary>
        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Public Sub New()
            MyBase.New(Session.DefaultSession)
        End Sub

        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()

        End Sub

        Shared _Fields As FieldsClass
        Public Shadows Shared ReadOnly Property Fields As FieldsClass
            Get
                ' Created on first use and then reused for every later call.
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

            ''' <summary>
            ''' Returns the related class's FieldsClass prefixed with "ContactTypes", so
            ''' Contacts.Fields.ContactTypes.ContactType yields the path "ContactTypes.ContactType"
            ''' for a criteria across the reference.
            ''' </summary>
            Public ReadOnly Property ContactTypes As ContactTypes.FieldsClass
                Get
                    Return New ContactTypes.FieldsClass(GetNestedName("ContactTypes"))
                End Get
            End Property

            Public ReadOnly Property ContactDate As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ContactDate"))
                End Get
            End Property

            Public ReadOnly Property ContactTime As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ContactTime"))
                End Get
            End Property

            Public ReadOnly Property MessageDetail As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("MessageDetail"))
                End Get
            End Property

            Public ReadOnly Property LetterID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("LetterID"))
                End Get
            End Property

            Public ReadOnly Property SMSMsgID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SMSMsgID"))
                End Get
            End Property

            Public ReadOnly Property SMSSessionID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SMSSessionID"))
                End Get
            End Property

            Public ReadOnly Property SMSResult As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SMSResult"))
                End Get
            End Property

            ''' <summary>
            ''' Names the private key field directly, next to the ContactGUID operand below that
            ''' goes through the alias.
            ''' </summary>
            Public ReadOnly Property fContactGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("fContactGUID"))
                End Get
            End Property

            Public ReadOnly Property ContactGUID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ContactGUID"))
                End Get
            End Property

            ''' <summary>
            ''' Works the same way as ContactTypes: Contacts.Fields.Client followed by a member of
            ''' Client.FieldsClass yields a path starting with "Client.".
            ''' </summary>
            Public ReadOnly Property Client As Client.FieldsClass
                Get
                    Return New Client.FieldsClass(GetNestedName("Client"))
                End Get
            End Property

            Public ReadOnly Property DocumentLocation As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DocumentLocation"))
                End Get
            End Property

            Public ReadOnly Property TimeElapsed As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("TimeElapsed"))
                End Get
            End Property

            Public ReadOnly Property ReminderAppointmentDate As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ReminderAppointmentDate"))
                End Get
            End Property

        End Class

    End Class

End Namespace
