' Maps one persisted row of automatic reminder settings through DevExpress XPO: an integer key, an
' on/off reminder flag, SMS account credentials, notify and sender email and phone values, a
' practice name, and a day count for each weekday from Monday to Sunday. Every setter goes through
' SetPropertyValue, so the owning session learns of each real change and includes it in the next
' commit. XPO uses the session constructor when it loads rows, while code can also create objects
' with the parameterless constructor, which binds them to the default session. The nested
' FieldsClass, reached through the shared Fields property, builds typed criteria operands that use
' the same property names as the persisted members.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' XPLiteObject has no optimistic-locking column and no deferred deletion, so deleting an instance
''' removes its row outright.
''' </summary>
Public Class AutoReminderSettings
    Inherits XPLiteObject

    ''' <summary>
    ''' Backing field for the key, which XPO does not generate (see the Key attribute below), so it
    ''' stays 0 until code assigns it.
    ''' </summary>
    Private fARSID As Integer
    Private fAutoReminder As Boolean
    Private fAutoReminderSMSAccount As String
    Private fAutoReminderSMSPassword As String
    Private fAutoReminderNotifyEmail As String
    Private fAutoReminderNotifyPhone As String
    ''' <summary>
    ''' The seven weekday counts share one pattern, and nothing in this class bounds them, so
    ''' negative or very large integers are stored exactly as given.
    ''' </summary>
    Private fDaysInAdvance_Mon As Integer
    Private fDaysInAdvance_Tue As Integer
    Private fDaysInAdvance_Wed As Integer
    Private fDaysInAdvance_Thu As Integer
    Private fDaysInAdvance_Fri As Integer
    Private fDaysInAdvance_Sat As Integer
    Private fDaysInAdvance_Sun As Integer
    Private fAutoReminderFromEmail As String
    Private fAutoReminderFromPhone As String
    Private fPracticeName As String

#Region "Public Properties"
    ''' <summary>
    ''' Key() without True turns off auto-generation, so a unique ARSID must be set before the first
    ''' save; two new objects left at 0 would collide on the same key.
    ''' </summary>
    <Key()> Public Property ARSID As Integer
        Get
            Return fARSID
        End Get
        Set(ByVal value As Integer)
            ' SetPropertyValue writes the field and raises the change notification only when the
            ' new value differs from the old one; the string passed must match the property name
            ' or change tracking and criteria lookups break.
            SetPropertyValue(Of Integer)("ARSID", fARSID, value)
        End Set
    End Property
    Public Property AutoReminder As Boolean
        Get
            Return fAutoReminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AutoReminder", fAutoReminder, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) sets the mapped column length to 50 characters; the setter itself does no length
    ''' check.
    ''' </summary>
    <Size(50)> Public Property AutoReminderSMSAccount As String
        Get
            Return fAutoReminderSMSAccount
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AutoReminderSMSAccount", fAutoReminderSMSAccount, value)
        End Set
    End Property
    <Size(50)> Public Property AutoReminderSMSPassword As String
        Get
            Return fAutoReminderSMSPassword
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AutoReminderSMSPassword", fAutoReminderSMSPassword, value)
        End Set
    End Property
    <Size(50)> Public Property AutoReminderNotifyEmail As String
        Get
            Return fAutoReminderNotifyEmail
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AutoReminderNotifyEmail", fAutoReminderNotifyEmail, value)
        End Set
    End Property
    <Size(50)> Public Property AutoReminderNotifyPhone As String
        Get
            Return fAutoReminderNotifyPhone
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AutoReminderNotifyPhone", fAutoReminderNotifyPhone, value)
        End Set
    End Property
    ''' <summary>
    ''' A new object keeps the Integer default for every weekday, because AfterConstruction sets
    ''' nothing: DaysInAdvance_Mon through DaysInAdvance_Sun all read 0 until assigned.
    ''' </summary>
    Public Property DaysInAdvance_Mon As Integer
        Get
            Return fDaysInAdvance_Mon
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Mon", fDaysInAdvance_Mon, value)
        End Set
    End Property
    Public Property DaysInAdvance_Tue As Integer
        Get
            Return fDaysInAdvance_Tue
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Tue", fDaysInAdvance_Tue, value)
        End Set
    End Property
    Public Property DaysInAdvance_Wed As Integer
        Get
            Return fDaysInAdvance_Wed
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Wed", fDaysInAdvance_Wed, value)
        End Set
    End Property
    Public Property DaysInAdvance_Thu As Integer
        Get
            Return fDaysInAdvance_Thu
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Thu", fDaysInAdvance_Thu, value)
        End Set
    End Property
    Public Property DaysInAdvance_Fri As Integer
        Get
            Return fDaysInAdvance_Fri
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Fri", fDaysInAdvance_Fri, value)
        End Set
    End Property
    Public Property DaysInAdvance_Sat As Integer
        Get
            Return fDaysInAdvance_Sat
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Sat", fDaysInAdvance_Sat, value)
        End Set
    End Property
    Public Property DaysInAdvance_Sun As Integer
        Get
            Return fDaysInAdvance_Sun
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("DaysInAdvance_Sun", fDaysInAdvance_Sun, value)
        End Set
    End Property
    ''' <summary>
    ''' With no Size attribute, this column gets XPO's default string length instead of the 50 set
    ''' on the notify fields above.
    ''' </summary>
    Public Property AutoReminderFromEmail As String
        Get
            Return fAutoReminderFromEmail
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AutoReminderFromEmail", fAutoReminderFromEmail, value)
        End Set
    End Property
    Public Property AutoReminderFromPhone As String
        Get
            Return fAutoReminderFromPhone
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AutoReminderFromPhone", fAutoReminderFromPhone, value)
        End Set
    End Property
    <Size(50)> Public Property PracticeName As String
        Get
            Return fPracticeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PracticeName", fPracticeName, value)
        End Set
    End Property


#End Region

#Region "Initializations"
    ''' <summary>
    ''' XPO calls this constructor when it materialises stored rows, so any code added here would
    ''' also run on every load, not just on creation.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' Binds the new object to Session.DefaultSession, so it is saved and queried through whatever
    ''' data layer that session uses.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' XPO runs AfterConstruction only for newly created objects, not for loaded ones; left empty,
    ''' new settings start with False, 0 and Nothing values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.

    End Sub

    ''' <summary>
    ''' The shared FieldsClass instance is created on first access and returned on later calls; it
    ''' holds no per-object state and only produces property paths.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' The parameterless constructor yields root-level names, while the string constructor lets
    ''' another class's FieldsClass nest these members under its own property name.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property ARSID As OperandProperty
            Get
                ' GetNestedName prefixes the name with the path given to the constructor:
                ' FieldsClass("Settings").ARSID yields an operand for "Settings.ARSID", and the
                ' root instance yields just "ARSID".
                Return New OperandProperty(GetNestedName("ARSID"))
            End Get
        End Property
        Public ReadOnly Property AutoReminder As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminder"))
            End Get
        End Property
        Public ReadOnly Property AutoReminderSMSAccount As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminderSMSAccount"))
            End Get
        End Property
        Public ReadOnly Property AutoReminderSMSPassword As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminderSMSPassword"))
            End Get
        End Property
        Public ReadOnly Property AutoReminderNotifyEmail As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminderNotifyEmail"))
            End Get
        End Property
        Public ReadOnly Property AutoReminderNotifyPhone As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminderNotifyPhone"))
            End Get
        End Property
        ''' <summary>
        ''' Each getter builds a new OperandProperty on every call, so callers can combine the
        ''' results into criteria without sharing state.
        ''' </summary>
        Public ReadOnly Property DaysInAdvance_Mon As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Mon"))
            End Get
        End Property
        Public ReadOnly Property DaysInAdvance_Tue As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Tue"))
            End Get
        End Property
        Public ReadOnly Property DaysInAdvance_Wed As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Wed"))
            End Get
        End Property
        Public ReadOnly Property DaysInAdvance_Thu As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Thu"))
            End Get
        End Property
        Public ReadOnly Property DaysInAdvance_Fri As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Fri"))
            End Get
        End Property
        Public ReadOnly Property DaysInAdvance_Sat As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Sat"))
            End Get
        End Property
        Public ReadOnly Property DaysInAdvance_Sun As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DaysInAdvance_Sun"))
            End Get
        End Property
        Public ReadOnly Property AutoReminderFromEmail As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminderFromEmail"))
            End Get
        End Property
        Public ReadOnly Property AutoReminderFromPhone As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AutoReminderFromPhone"))
            End Get
        End Property
        Public ReadOnly Property PracticeName As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PracticeName"))
            End Get
        End Property
    End Class
#End Region
End Class
End Namespace
