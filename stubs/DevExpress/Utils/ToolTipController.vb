' Stand-in for DevExpress.Utils.ToolTipController: shows a control's super tip (or a hint) as a plain Windows Forms tool tip.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
    End Enum

    Public Class ToolTipControlInfo
        Public Sub New()
        End Sub

        Public Sub New(ByVal obj As Object, ByVal text As String)
            [Object] = obj
            Me.Text = text
        End Sub

        Public Property [Object] As Object
        Public Property Text As String = ""
        Public Property Title As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipType As ToolTipType
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs

        Public Sub New(ByVal selectedControl As Control, ByVal controlMousePosition As Point)
            Me.SelectedControl = selectedControl
            Me.ControlMousePosition = controlMousePosition
        End Sub

        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property ControlMousePosition As Point
        Public Property Info As ToolTipControlInfo
    End Class

    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs)

    Public Class ToolTipControllerShowEventArgs
        Inherits EventArgs

        Public Property ToolTip As String = ""
        Public Property Title As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property SelectedControl As Control
        Public Property SelectedObject As Object
        Public Property ToolTipType As ToolTipType
    End Class

    Public Delegate Sub ToolTipControllerBeforeShowEventHandler(ByVal sender As Object, ByVal e As ToolTipControllerShowEventArgs)

    Public Class ToolTipController
        Inherits Component

        Private ReadOnly _tips As New ToolTip

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Shared ReadOnly Property DefaultController As New ToolTipController

        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler
        ''' <summary>
        ''' Neither event is raised by the showing methods here, only through OnGetActiveObjectInfo
        ''' and OnBeforeShow, unlike DevExpress, which raises BeforeShow before each hint it shows.
        ''' </summary>
        Public Event BeforeShow As ToolTipControllerBeforeShowEventHandler

        ''' <summary>
        ''' Appearance, ToolTipType, Rounded and AllowHtmlText are only held; the plain ToolTip
        ''' never reads them, unlike DevExpress, where they style the hint.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ToolTipType As ToolTipType
        Public Property Rounded As Boolean
        Public Property AllowHtmlText As Boolean
        Public Property ActiveObject As Object

        Public Property InitialDelay As Integer
            Get
                Return _tips.InitialDelay
            End Get
            Set(ByVal value As Integer)
                _tips.InitialDelay = value
            End Set
        End Property

        Public Property AutoPopDelay As Integer
            Get
                Return _tips.AutoPopDelay
            End Get
            Set(ByVal value As Integer)
                _tips.AutoPopDelay = value
            End Set
        End Property

        Public Sub SetSuperTip(ByVal control As Control, ByVal superTip As SuperToolTip)
            _tips.SetToolTip(control, If(superTip Is Nothing, Nothing, superTip.ToString()))
        End Sub

        Public Sub SetToolTip(ByVal control As Control, ByVal text As String)
            _tips.SetToolTip(control, text)
        End Sub

        ''' <summary>
        ''' Empty body: the setting is dropped, unlike DevExpress, which stores it for the control.
        ''' </summary>
        Public Sub SetAllowHtmlText(ByVal control As Control, ByVal value As DefaultBoolean)
        End Sub

        ' Asks the handlers of GetActiveObjectInfo what to show for a control, and shows it.
        Public Sub ShowHint(ByVal info As ToolTipControlInfo)
            ' Nothing is shown when info.Object is not a control, unlike DevExpress, which shows
            ' the hint at the cursor for any object; a super tip's item texts, joined by new
            ' lines, win over Text.
            Dim control As Control = TryCast(info.Object, Control)
            Dim text As String = If(info.SuperTip IsNot Nothing, info.SuperTip.ToString(), info.Text)
            If control IsNot Nothing Then _tips.Show(text, control, control.PointToClient(Cursor.Position))
        End Sub

        ' Shows the tip the arguments hold at a point on the screen.
        Public Sub ShowHint(ByVal e As ToolTipControllerShowEventArgs, ByVal location As Point)
            Dim control As Control = If(e.SelectedControl, Form.ActiveForm)
            If control IsNot Nothing Then _tips.Show(If(e.SuperTip IsNot Nothing, e.SuperTip.ToString(), e.ToolTip), control, control.PointToClient(location))
        End Sub

        Public Sub ShowHint(ByVal text As String)
            Dim control As Control = Form.ActiveForm
            If control IsNot Nothing Then _tips.Show(text, control, control.PointToClient(Cursor.Position))
        End Sub

        Public Sub HideHint()
            For Each f As Form In Application.OpenForms
                _tips.Hide(f)
            Next
        End Sub

        Protected Friend Sub OnGetActiveObjectInfo(ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs)
            RaiseEvent GetActiveObjectInfo(Me, e)
        End Sub

        Protected Friend Sub OnBeforeShow(ByVal e As ToolTipControllerShowEventArgs)
            RaiseEvent BeforeShow(Me, e)
        End Sub
    End Class

    Public Class DefaultToolTipController
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property DefaultController As ToolTipController
            Get
                Return ToolTipController.DefaultController
            End Get
        End Property

        ' The default controller's BeforeShow.
        Public Custom Event BeforeShow As ToolTipControllerBeforeShowEventHandler
            AddHandler(ByVal value As ToolTipControllerBeforeShowEventHandler)
                AddHandler DefaultController.BeforeShow, value
            End AddHandler
            RemoveHandler(ByVal value As ToolTipControllerBeforeShowEventHandler)
                RemoveHandler DefaultController.BeforeShow, value
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As ToolTipControllerShowEventArgs)
                DefaultController.OnBeforeShow(e)
            End RaiseEvent
        End Event

        Public Sub SetAllowHtmlText(ByVal control As Control, ByVal value As DefaultBoolean)
        End Sub

        Public Sub SetSuperTip(ByVal control As Control, ByVal superTip As SuperToolTip)
            DefaultController.SetSuperTip(control, superTip)
        End Sub

        Public Sub SetToolTip(ByVal control As Control, ByVal text As String)
            DefaultController.SetToolTip(control, text)
        End Sub
    End Class
End Namespace
