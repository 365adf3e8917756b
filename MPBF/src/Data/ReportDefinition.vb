' Persists a named report with a description and a query string through XPO, keyed by a GUID that
' XPO generates and exposes only through the read-only ID property.
Namespace Data
Public Class ReportDefinition
    Inherits DevExpress.Xpo.XPLiteObject

    ''' <summary>
    ''' Falls back to the base parameterless constructor, which binds the object to XPO's default
    ''' session.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub

    ''' <summary>
    ''' Key(True) on a Guid makes XPO generate the value when the object is saved, so ID is
    ''' Guid.Empty for a new, unsaved report.
    ''' </summary>
    <DevExpress.Xpo.KeyAttribute(True), DevExpress.Xpo.PersistentAttribute()> Private ReportGUID As Guid

    ''' <summary>
    ''' PersistentAlias lets criteria on ID resolve to the ReportGUID column.
    ''' </summary>
    <DevExpress.Xpo.PersistentAliasAttribute("ReportGUID")> _
        Public ReadOnly Property ID() As Guid
        Get
            Return ReportGUID
        End Get
    End Property

    Private _reportName As String
    Public Property ReportName() As String
        Get
            Return _reportName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ReportName", _reportName, Value)
        End Set
    End Property

    Private _reportDescription As String
    Public Property ReportDescription() As String
        Get
            Return _reportDescription
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ReportDescription", _reportDescription, Value)
        End Set
    End Property

    Private _reportQueryString As String
    Public Property ReportQueryString() As String
        Get
            Return _reportQueryString
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ReportQueryString", _reportQueryString, Value)
        End Set
    End Property

End Class
End Namespace
