' Stand-in for DevExpress.XtraDashboard.DashboardDesigner, the dashboard designer: a host program that is not rebuilt.
' It shows the dashboard it holds as the viewer does (title and items) and keeps the bar manager it is given.
Namespace DevExpress.XtraDashboard
    Public Class DashboardDesigner
        Inherits DashboardViewer

        Public Property MenuManager As Object
    End Class
End Namespace

Namespace DevExpress.XtraDashboard.Native
    Public Class DashboardBarAndDockingController
        Inherits XtraBars.BarAndDockingController

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace
