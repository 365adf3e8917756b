' Maps a task record for DevExpress XPO, keyed by a GUID and linked through two associations to
' one TaskTemplate and one Client, with date, message, attachment and flag columns. New tasks get
' their key and defaults in AfterConstruction, which XPO runs only for objects created in code, so
' records loaded from the database keep their stored values. Every property setter goes through
' SetPropertyValue, so the owning Session sees the change and writes it on commit. The nested
' FieldsClass builds typed criteria operands, and its association members chain into the related
' types' field classes so paths such as TaskTemplate.Name can be built without string literals.
Imports DevExpress.Xpo

Namespace Data
''' <summary>
''' Deriving from XPLiteObject means the table has no optimistic-locking or deferred-deletion
''' columns, so deleting a task removes its row outright.
''' </summary>
Public Class Task
    Inherits XPLiteObject
#Region "Schema Definition"
    ''' <summary>
    ''' Key(False) tells XPO not to generate this key, so it must be assigned in code before the
    ''' first save; AfterConstruction does that for new tasks.
    ''' </summary>
    Private _taskGUID As Guid
    <Key(False)>
    Public Property TaskGUID() As Guid
        Get
            Return _taskGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("TaskGUID", _taskGUID, value)
        End Set
    End Property

    Private _taskTemplate As TaskTemplate
    ''' <summary>
    ''' The association name must match the one on TaskTemplate.Task exactly, because that string is
    ''' how XPO pairs this reference with the template's collection of tasks.
    ''' </summary>
    <Association("Task-TaskTemplate")>
    Public Property TaskTemplate() As TaskTemplate
        Get
            Return _taskTemplate
        End Get
        Set(ByVal value As TaskTemplate)
            SetPropertyValue("TaskTemplate", _taskTemplate, value)
        End Set
    End Property

    Private _client As Client
    ''' <summary>
    ''' Stored as the referenced Client's key column; the association string is what links this
    ''' reference to the matching collection of the same name, so renaming it breaks the pairing.
    ''' </summary>
    <Association("Task-Client")>
    Public Property Client() As Client
        Get
            Return _client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue("Client", _client, value)
        End Set
    End Property

    Private _userIDs As String
    ''' <summary>
    ''' Kept as a single string of at most 256 characters rather than an association, so XPO
    ''' performs no referential checks on its contents.
    ''' </summary>
    <Size(256)>
    Public Property UserIDs() As String
        Get
            Return _userIDs
        End Get
        Set(ByVal value As String)
            SetPropertyValue("UserIDs", _userIDs, value)
        End Set
    End Property

    Private _dateCreated As DateTime
    ''' <summary>
    ''' Set to Today in AfterConstruction, so a new task records the date with a midnight time part,
    ''' not the moment of creation.
    ''' </summary>
    Public Property DateCreated() As DateTime
        Get
            Return _dateCreated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateCreated", _dateCreated, value)
        End Set
    End Property

    Private _dateDue As DateTime
    ''' <summary>
    ''' DateDue and DateCompleted get no default, so a new task holds DateTime.MinValue in both
    ''' until a caller sets them.
    ''' </summary>
    Public Property DateDue() As DateTime
        Get
            Return _dateDue
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateDue", _dateDue, value)
        End Set
    End Property

    Private _dateCompleted As DateTime
    ''' <summary>
    ''' Nothing in this class keeps DateCompleted in step with Completed; callers that set one have
    ''' to set the other.
    ''' </summary>
    Public Property DateCompleted() As DateTime
        Get
            Return _dateCompleted
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateCompleted", _dateCompleted, value)
        End Set
    End Property

    Private _createdByUserID As Integer
    Public Property CreatedByUserID() As Integer
        Get
            Return _createdByUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("CreatedByUserID", _createdByUserID, value)
        End Set
    End Property

    Private _message As String
    ''' <summary>
    ''' Size(-1) maps Message to an unlimited-length text column instead of a fixed-length one.
    ''' </summary>
    <Size(-1)>
    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Message", _message, value)
        End Set
    End Property

    Private _completed As Boolean
    Public Property Completed() As Boolean
        Get
            Return _completed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Completed", _completed, value)
        End Set
    End Property

    Private _fileAttachment As String
    ''' <summary>
    ''' Limited to 256 characters by the Size attribute, the same cap as UserIDs.
    ''' </summary>
    <Size(256)>
    Public Property FileAttachment() As String
        Get
            Return _fileAttachment
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FileAttachment", _fileAttachment, value)
        End Set
    End Property

    Private _privateTask As Boolean
    Public Property PrivateTask() As Boolean
        Get
            Return _privateTask
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PrivateTask", _privateTask, value)
        End Set
    End Property

    Private _isSMSReply As Boolean
    Public Property IsSMSReply() As Boolean
        Get
            Return _isSMSReply
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsSMSReply", _isSMSReply, value)
        End Set
    End Property

    Private _contactGUID As Guid
    ''' <summary>
    ''' A plain Guid column, not an association, so no related object is loaded and no foreign key
    ''' links it.
    ''' </summary>
    Public Property ContactGUID() As Guid
        Get
            Return _contactGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ContactGUID", _contactGUID, value)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Runs only for objects created in code, after the constructor. The Boolean assignments keep
    ''' values that are already False; only the key and DateCreated differ from type defaults.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A fresh GUID per object gives a unique key without a database round trip, so the task
        ' can be referenced before it is saved.
        TaskGUID = Guid.NewGuid
        DateCreated = Today
        Completed = False
        PrivateTask = False
        IsSMSReply = False
    End Sub

    ''' <summary>
    ''' XPO calls this constructor when it materializes rows from the database; code creating a new
    ''' task must also pass the Session that will save it.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Created on first access and then shared, so every caller after the first gets the same
    ''' FieldsClass instance.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Each member returns a new operand whose name GetNestedName prefixes with this instance's
    ''' path; from the root instance, Fields.DateDue yields the plain name "DateDue".
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property TaskGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("TaskGUID"))
            End Get
        End Property
        ''' <summary>
        ''' Hands TaskTemplate's field class the prefix "TaskTemplate", so
        ''' Task.Fields.TaskTemplate.Name produces the path "TaskTemplate.Name" for criteria that
        ''' filter through the association.
        ''' </summary>
        Public ReadOnly Property TaskTemplate() As TaskTemplate.FieldsClass
            Get
                Return New TaskTemplate.FieldsClass(GetNestedName("TaskTemplate"))
            End Get
        End Property
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
        Public ReadOnly Property UserIDs() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserIDs"))
            End Get
        End Property
        Public ReadOnly Property DateCreated() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DateCreated"))
            End Get
        End Property
        Public ReadOnly Property DateDue() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DateDue"))
            End Get
        End Property
        Public ReadOnly Property DateCompleted() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DateCompleted"))
            End Get
        End Property
        Public ReadOnly Property CreatedByUserID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CreatedByUserID"))
            End Get
        End Property
        Public ReadOnly Property Message() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Message"))
            End Get
        End Property
        Public ReadOnly Property Completed() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Completed"))
            End Get
        End Property
        Public ReadOnly Property FileAttachment() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("FileAttachment"))
            End Get
        End Property
        Public ReadOnly Property PrivateTask() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PrivateTask"))
            End Get
        End Property
        Public ReadOnly Property IsSMSReply() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("IsSMSReply"))
            End Get
        End Property
        Public ReadOnly Property ContactGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ContactGUID"))
            End Get
        End Property
    End Class
End Class
End Namespace
