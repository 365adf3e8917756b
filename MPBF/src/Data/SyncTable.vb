' Maps sync tables to a database table through XPO, each row holding an integer identity key, the
' ID of the sync group it belongs to, and a table name stored in a column named "SyncTable". The
' group link is a plain integer rather than an XPO association, so matching a table to its
' SyncGroup happens by comparing SyncGroupID values in criteria. FieldsClass provides operands for
' all three properties; the parameterless constructor uses the default session.
Namespace Data
Public Class SyncTable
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
            ' Builds the shared FieldsClass on first access; later calls reuse that instance.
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

        Public ReadOnly Property SyncTableID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SyncTableID"))
            End Get
        End Property
        ''' <summary>
        ''' Lets filters match tables by group, for example SyncTable.Fields.SyncGroupID equal to a
        ''' SyncGroup's SyncGroupID.
        ''' </summary>
        Public ReadOnly Property SyncGroupID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SyncGroupID"))
            End Get
        End Property
        Public ReadOnly Property SyncTable_() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SyncTable_"))
            End Get
        End Property
    End Class
#End Region

#Region "Declarations"
    Private fSyncTableID As Integer
    ''' <summary>
    ''' Key(True) makes the integer database-generated, so SyncTableID is 0 until the row is saved.
    ''' </summary>
    <DevExpress.Xpo.Key(True)> _
    Public Property SyncTableID() As Integer
        Get
            Return fSyncTableID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SyncTableID", fSyncTableID, value)
        End Set
    End Property

    Private fSyncGroupID As Integer
    ''' <summary>
    ''' Has no Association attribute, so XPO loads no SyncGroup object here; the value only refers
    ''' to a group by matching SyncGroup.SyncGroupID.
    ''' </summary>
    Public Property SyncGroupID() As Integer
        Get
            Return fSyncGroupID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SyncGroupID", fSyncGroupID, value)
        End Set
    End Property

    Private fSyncTable_ As String
    ''' <summary>
    ''' The column is named "SyncTable", while the property and its criteria operand keep the
    ''' trailing underscore.
    ''' </summary>
    <DevExpress.Xpo.Size(50), DevExpress.Xpo.Persistent("SyncTable")> _
    Public Property SyncTable_() As String
        Get
            Return fSyncTable_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SyncTable_", fSyncTable_, value)
        End Set
    End Property
#End Region

End Class
End Namespace
