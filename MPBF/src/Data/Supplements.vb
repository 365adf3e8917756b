' Persists supplement descriptions and owns the ClientSupplements linked to each one through an
' aggregated XPO association, keyed by a GUID assigned when the object is created.
Namespace Data
Public Class Supplements
    Inherits DevExpress.Xpo.XPLiteObject

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fSupplementGUID = Guid.NewGuid()
    End Sub

    Sub New()
    End Sub

    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    <DevExpress.Xpo.KeyAttribute()> _
    <DevExpress.Xpo.Persistent("SupplementGUID")> _
    Private fSupplementGUID As Guid

    ''' <summary>
    ''' Aliasing to the private field lets criteria on SupplementGUID reach the SupplementGUID
    ''' column.
    ''' </summary>
    <DevExpress.Xpo.PersistentAliasAttribute("fSupplementGUID")> _
    Public ReadOnly Property SupplementGUID() As Guid
        Get
            Return fSupplementGUID
        End Get
    End Property

    Private fSupplementDescription As String
    <DevExpress.Xpo.Size(100)> _
    <DevExpress.Xpo.Persistent("SupplementDescription")> _
    Public Property SupplementDescription() As String
        Get
            Return fSupplementDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SupplementDescription", fSupplementDescription, value)
        End Set
    End Property

    ''' <summary>
    ''' Aggregated makes the ClientSupplements owned parts, so deleting a supplement deletes its
    ''' linked ClientSupplements as well.
    ''' </summary>
    <DevExpress.Xpo.Delayed(), _
    DevExpress.Xpo.Aggregated(), _
    DevExpress.Xpo.Association("Supplements-ClientSupplements", GetType(ClientSupplements))> _
    Public ReadOnly Property ClientSupplements() As DevExpress.Xpo.XPCollection(Of ClientSupplements)
        Get
            Return Me.GetCollection(Of ClientSupplements)("ClientSupplements")
        End Get
    End Property

End Class
End Namespace
