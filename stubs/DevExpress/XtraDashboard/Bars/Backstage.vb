' Stand-in for the DevExpress.XtraDashboard.Bars backstage view of the dashboard designer: a panel holding the buttons and
' tabs the designer code gives it (New, Open, Save, Save As, Recent); each holds what the designer sets.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraDashboard.Bars
    Public Class DashboardBackstageItem
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property Caption As String
        Public Property Glyph As Image
    End Class

    Public Class DashboardBackstageButton
        Inherits DashboardBackstageItem

        Public Property DashboardDesigner As DashboardDesigner
    End Class

    Public Class DashboardBackstageNewButton
        Inherits DashboardBackstageButton
    End Class

    Public Class DashboardBackstageOpenButton
        Inherits DashboardBackstageButton
    End Class

    Public Class DashboardBackstageSaveButton
        Inherits DashboardBackstageButton
    End Class

    Public Class DashboardBackstageSaveAsButton
        Inherits DashboardBackstageButton
    End Class

    Public Class RecentDashboardsControl
        Inherits UserControl

        Public Property DashboardDesigner As DashboardDesigner
    End Class

    Public Class DashboardBackstageRecentTab
        Inherits DashboardBackstageItem

        Public Property ContentControl As BackstageViewClientControl
        Public Property RecentDashboardsControl As RecentDashboardsControl
        Public Property Selected As Boolean
    End Class

    Public Class DashboardBackstageViewControl
        Inherits Panel

        Public ReadOnly Property Items As New List(Of DashboardBackstageItem)()
        Public Property ColorScheme As Object
        Public Property Controller As XtraBars.BarAndDockingController
        Public Property DashboardRecentTab As DashboardBackstageRecentTab
        Public Property Ribbon As RibbonControl
        ''' <summary>
        ''' SelectedTab and SelectedTabIndex are plain properties that neither read nor update each
        ''' other or Items. In the DevExpress backstage view, both refer to the same selected tab.
        ''' </summary>
        Public Property SelectedTab As DashboardBackstageItem
        Public Property SelectedTabIndex As Integer
    End Class
End Namespace
