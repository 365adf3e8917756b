' Stand-in for DevExpress.Services: the mouse-handler service a control hands its mouse events to, and a wrapper that
' passes them on to the service it wraps.
Imports System.Windows.Forms

Namespace DevExpress.Services
    Public Interface IMouseHandlerService
        Sub OnMouseDown(ByVal e As MouseEventArgs)
        Sub OnMouseUp(ByVal e As MouseEventArgs)
        Sub OnMouseMove(ByVal e As MouseEventArgs)
        Sub OnMouseWheel(ByVal e As MouseEventArgs)
    End Interface

    Public Class MouseHandlerServiceWrapper
        Implements IMouseHandlerService

        Public Sub New(ByVal service As IMouseHandlerService)
            Me.Service = service
        End Sub

        Protected ReadOnly Property Service As IMouseHandlerService

        Public Overridable Sub OnMouseDown(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseDown
            If Service IsNot Nothing Then Service.OnMouseDown(e)
        End Sub

        Public Overridable Sub OnMouseUp(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseUp
            If Service IsNot Nothing Then Service.OnMouseUp(e)
        End Sub

        Public Overridable Sub OnMouseMove(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseMove
            If Service IsNot Nothing Then Service.OnMouseMove(e)
        End Sub

        Public Overridable Sub OnMouseWheel(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseWheel
            If Service IsNot Nothing Then Service.OnMouseWheel(e)
        End Sub
    End Class
End Namespace
