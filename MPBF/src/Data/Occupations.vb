' Maps an occupation lookup row for XPO with a name of up to 50 characters and a GUID key. A
' shared Fields helper builds OperandProperty paths for criteria on both columns.
Imports DevExpress.Xpo

Namespace Data

Public Class Occupations
    Inherits DevExpress.Xpo.XPLiteObject


    Private fOccupation As String
    <Size(50)> _
    Public Property Occupation() As String
        Get
            Return fOccupation
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Occupation", fOccupation, value)
        End Set
    End Property

    Private fOccupationGUID As Guid
    ''' <summary>
    ''' Key(True) makes OccupationGUID the primary key and lets XPO generate it for new objects. The
    ''' public setter still lets a caller assign a value first.
    ''' </summary>
    <Key(True)> _
    Public Property OccupationGUID() As Guid
        Get
            Return fOccupationGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("OccupationGUID", fOccupationGUID, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        ' Objects built without a session join Session.DefaultSession.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub


    ''' <summary>
    ''' Built once on first access; after that, the same FieldsClass instance is returned each time.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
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
        ''' A property name passed here prefixes each path, so nested under "Job" the Occupation
        ''' helper yields "Job.Occupation".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub


        Public ReadOnly Property Occupation() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Occupation"))
            End Get
        End Property

        Public ReadOnly Property OccupationGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("OccupationGUID"))
            End Get
        End Property

    End Class

    Private Shared _Fields As FieldsClass
End Class
End Namespace
