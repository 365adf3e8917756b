' Stand-in for DevExpress.DashboardCommon: a dashboard is the XML layout it was loaded from (title, items, data
' sources), saved back as it is; the data-connection parameters the program hands a viewer are held as given.
Imports System.Xml.Linq

Namespace DevExpress.DashboardCommon
    Public Class Dashboard
        Implements IDisposable

        Private _layout As New XDocument(New XElement("Dashboard"))

        Public Sub LoadFromXml(ByVal path As String)
            _layout = XDocument.Load(path)
        End Sub

        Public Sub SaveToXml(ByVal path As String)
            _layout.Save(path)
        End Sub

        Public ReadOnly Property Title As String
            Get
                Dim t As XElement = _layout.Root.Element("Title")
                ' Title is a string here, read from the Title element's Text attribute or else its
                ' text, and empty when there is none; in DevExpress it is a DashboardTitle object.
                Return If(t Is Nothing, "", If(CStr(t.Attribute("Text")), t.Value))
            End Get
        End Property

        ' The names of the dashboard's items (its grids, charts, cards ...).
        Public ReadOnly Property ItemNames As String()
            Get
                Dim items As XElement = _layout.Root.Element("Items")
                If items Is Nothing Then Return New String() {}
                Return items.Elements().Select(Function(e) If(CStr(e.Attribute("Name")), If(CStr(e.Attribute("ComponentName")), e.Name.LocalName))).ToArray()
            End Get
        End Property

        Public ReadOnly Property DataSourceCount As Integer
            Get
                Dim sources As XElement = _layout.Root.Element("DataSources")
                Return If(sources Is Nothing, 0, sources.Elements().Count())
            End Get
        End Property

        ''' <summary>
        ''' Empty body: nothing is released here, unlike DevExpress, whose Dashboard releases what
        ''' it holds when disposed.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Enum MsSqlAuthorizationType
        Windows
        SqlServer
    End Enum

    Public MustInherit Class DataConnectionParametersBase
    End Class

    Public Class MsSqlConnectionParameters
        Inherits DataConnectionParametersBase

        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property AuthorizationType As MsSqlAuthorizationType
        Public Property UserName As String
        Public Property Password As String
    End Class

    Public Class MsSqlCEConnectionParameters
        Inherits DataConnectionParametersBase

        Public Property FileName As String
        Public Property Password As String
    End Class

    Public Class ConfigureDataConnectionEventArgs
        Inherits EventArgs

        Public Sub New(ByVal dataSourceName As String, ByVal parameters As DataConnectionParametersBase)
            Me.DataSourceName = dataSourceName
            ConnectionParameters = parameters
        End Sub

        Public ReadOnly Property DataSourceName As String
        Public Property ConnectionParameters As DataConnectionParametersBase
    End Class

    Public Delegate Sub ConfigureDataConnectionEventHandler(ByVal sender As Object, ByVal e As ConfigureDataConnectionEventArgs)
End Namespace
