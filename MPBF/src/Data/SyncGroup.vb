' Maps sync groups, an integer identity key plus a name, to a table through XPO. The name property
' is stored in a column named "SyncGroup" while criteria refer to it as "SyncGroup_". The shared
' FieldsClass provides operands for both properties for building filters; the parameterless
' constructor uses the default session.
Namespace Data
Public Class SyncGroup
    Inherits DevExpress.Xpo.XPLiteObject

#Region "Constuctors etc"
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub
#End Region

#Region "Fields"
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Creates the shared FieldsClass once on first use and then keeps returning it.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property SyncGroupID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SyncGroupID"))
            End Get
        End Property
        Public ReadOnly Property SyncGroup_() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SyncGroup_"))
            End Get
        End Property
    End Class
#End Region

#Region "Declarations"
    Private fSyncGroupID As Integer
    ''' <summary>
    ''' Key(True) on an Integer has XPO treat it as database-generated, so new groups get their ID
    ''' when saved.
    ''' </summary>
    <DevExpress.Xpo.Key(True)> _
    Public Property SyncGroupID() As Integer
        Get
            Return fSyncGroupID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SyncGroupID", fSyncGroupID, value)
        End Set
    End Property

    Private fSyncGroup_ As String
    ''' <summary>
    ''' Persistent("SyncGroup") sets the column name, so the database column is "SyncGroup" even
    ''' though the property and its Fields operand are "SyncGroup_".
    ''' </summary>
    <DevExpress.Xpo.Size(50), DevExpress.Xpo.Persistent("SyncGroup")> _
    Public Property SyncGroup_() As String
        Get
            Return fSyncGroup_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SyncGroup_", fSyncGroup_, value)
        End Set
    End Property
#End Region

End Class
End Namespace
