' Stand-in for DevExpress.XtraDashboard.DashboardViewer, a renderer: it loads a dashboard file, asks the program for the
' connection of each of its data sources (ConfigureDataConnection), and shows the dashboard's title and items as text.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.DashboardCommon

Namespace DevExpress.XtraDashboard
    Public Class DashboardViewer
        Inherits TextBox
        Implements ISupportInitialize

        Private _dashboard As New Dashboard()
        Private ReadOnly _connections As New List(Of DataConnectionParametersBase)()

        Public Event ConfigureDataConnection As ConfigureDataConnectionEventHandler

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Dashboard As Dashboard
            Get
                Return _dashboard
            End Get
            Set(ByVal value As Dashboard)
                _dashboard = value
                ShowDashboard()
            End Set
        End Property

        ' The connections the program gave for the loaded dashboard's data sources.
        Public ReadOnly Property Connections As IList(Of DataConnectionParametersBase)
            Get
                Return _connections
            End Get
        End Property

        Public Sub LoadDashboard(ByVal path As String)
            Dim d As New Dashboard()
            d.LoadFromXml(path)
            Dashboard = d
        End Sub

        Private Sub ShowDashboard()
            _connections.Clear()
            For i As Integer = 0 To _dashboard.DataSourceCount - 1
                Dim e As New ConfigureDataConnectionEventArgs("DataSource" & (i + 1), New MsSqlConnectionParameters())
                RaiseEvent ConfigureDataConnection(Me, e)
                _connections.Add(e.ConnectionParameters)
            Next
            Text = String.Join(Environment.NewLine, {_dashboard.Title}.Concat(_dashboard.ItemNames.Select(Function(n) "  " & n)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
