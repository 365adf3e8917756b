' Maps a task template keyed by a GUID, holding a colour number, name, description, file name,
' default delay and default message, and exposes the tasks that reference it. The Task collection
' is the many side of the "Task-TaskTemplate" association whose single side is Task.TaskTemplate,
' so the two association strings must stay identical. AfterConstruction assigns the key only for
' objects created in code, so loaded templates keep their stored GUID. FieldsClass mirrors the
' properties as criteria operands and is also reached through Task's field class for paths that
' cross from tasks to templates.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.DB

Namespace Data
Public Class TaskTemplate
    Inherits XPLiteObject

    Private _taskTemplateGUID As Guid
    ''' <summary>
    ''' Key(False) means XPO does not generate this value; AfterConstruction supplies it for each
    ''' new template.
    ''' </summary>
    <Key(False)>
    Public Property TaskTemplateGUID() As Guid
        Get
            Return _taskTemplateGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("TaskTemplateGUID", _taskTemplateGUID, value)
        End Set
    End Property

    Private _colour As Integer
    ''' <summary>
    ''' Stored as a plain Integer; no colour conversion happens in this class.
    ''' </summary>
    Public Property Colour() As Integer
        Get
            Return _colour
        End Get
        Set(value As Integer)
            SetPropertyValue("Colour", _colour, value)
        End Set
    End Property

    Private _name As String
    <Size(256)>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(value As String)
            SetPropertyValue("Name", _name, value)
        End Set
    End Property

    Private _description As String
    <Size(1024)>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    Private _fileName As String
    <Size(256)>
    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(value As String)
            SetPropertyValue("FileName", _fileName, value)
        End Set
    End Property

    Private _defaultDelay As Integer
    ''' <summary>
    ''' An Integer stored exactly as given; nothing in this class applies it to a task's dates.
    ''' </summary>
    Public Property DefaultDelay() As Integer
        Get
            Return _defaultDelay
        End Get
        Set(value As Integer)
            SetPropertyValue("DefaultDelay", _defaultDelay, value)
        End Set
    End Property

    Private _defaultMessage As String
    ''' <summary>
    ''' Size(-1) makes this an unlimited-length text column, matching Task.Message.
    ''' </summary>
    <Size(-1)>
    Public Property DefaultMessage() As String
        Get
            Return _defaultMessage
        End Get
        Set(value As String)
            SetPropertyValue("DefaultMessage", _defaultMessage, value)
        End Set
    End Property

    ''' <summary>
    ''' GetType(Task) names the element type of the association, and NoForeignKey stops XPO from
    ''' creating a database foreign key constraint for it when it builds the schema.
    ''' </summary>
    <Association("Task-TaskTemplate", GetType(Task)), NoForeignKey>
    Public ReadOnly Property Task() As XPCollection(Of Task)
        Get
            ' GetCollection returns the tasks whose TaskTemplate reference points at this
            ' template, using "Task" as this property's name.
            Return GetCollection(Of Task)("Task")
        End Get
    End Property

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Lets XPO build an instance with explicitly supplied class metadata instead of resolving it
    ''' from the type.
    ''' </summary>
    Public Sub New(session As Session, classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Only new templates created in code reach this, so each gets a fresh GUID key before its
        ' first save.
        TaskTemplateGUID = Guid.NewGuid
    End Sub

    ''' <summary>
    ''' Lazily created on first access and reused afterwards, the same pattern as Task.Fields.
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
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property TaskTemplateGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("TaskTemplateGUID"))
            End Get
        End Property
        Public ReadOnly Property Colour() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Colour"))
            End Get
        End Property
        Public ReadOnly Property Name() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Name"))
            End Get
        End Property
        Public ReadOnly Property Description() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Description"))
            End Get
        End Property
        Public ReadOnly Property FileName() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("FileName"))
            End Get
        End Property
        Public ReadOnly Property DefaultDelay() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DefaultDelay"))
            End Get
        End Property
        Public ReadOnly Property DefaultMessage() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DefaultMessage"))
            End Get
        End Property
        ''' <summary>
        ''' Points at the Task collection, so criteria use it with aggregate operators such as Count
        ''' rather than a plain comparison.
        ''' </summary>
        Public ReadOnly Property Task() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Task"))
            End Get
        End Property
    End Class
End Class
End Namespace
