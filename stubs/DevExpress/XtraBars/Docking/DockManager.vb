' Stand-in for DevExpress.XtraBars.Docking: a DockPanel is a Windows Forms Panel docked on its form's side, showing its
' ControlContainer's controls under a caption; the DockManager holds the panels. An auto-hide container is a strip of
' its panels' captions: a click on one shows that panel beside the strip, over the form, and another click hides it.
' Docking options are plain properties.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Docking
    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    Public Class DockingOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property HideImmediatelyOnAutoHide As Boolean
        Public Property FloatOnDblClick As Boolean = True
        Public Property ShowCaptionImage As Boolean
    End Class

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property AllowFloating As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
        Public Property AllowDockFill As Boolean = True
    End Class

    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property Form As Control
        Public Property Images As Object
        Public Property Controller As BarAndDockingController
        Public Property MenuManager As Object
        Public Property AutoHideSpeed As Integer
        Public Property DockModeVS2005FadeFramesCount As Integer
        Public Property DockModeVS2005FadeSpeed As Integer
        Public Property LayoutVersion As String
        Public Property DockMode As Integer

        Public Sub ForceInitialize()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, unlike DevExpress, which writes the dock layout to the given
        ''' registry path. RestoreLayoutFromRegistry below likewise leaves the layout as it is
        ''' instead of reading it back.
        ''' </summary>
        Public Sub SaveLayoutToRegistry(ByVal path As String)
        End Sub

        Public Sub RestoreLayoutFromRegistry(ByVal path As String)
        End Sub
        Public ReadOnly Property DockingOptions As New DockingOptions()
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        ' Every dock panel on the form, found by name.
        Public ReadOnly Property Panels As DockPanelCollection
            Get
                Dim found As New DockPanelCollection()
                Dim walk As Action(Of Control) = Sub(c)
                                                     For Each child As Control In c.Controls
                                                         If TypeOf child Is DockPanel Then found.Add(DirectCast(child, DockPanel))
                                                         walk(child)
                                                     Next
                                                 End Sub
                If Form IsNot Nothing Then walk(Form)
                Return found
            End Get
        End Property
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public ReadOnly Property AutoHideContainers As New List(Of AutoHideContainer)
        ''' <summary>
        ''' Neither event is raised in this stub, since Close only hides the panel. DevExpress
        ''' raises ClosingPanel, which can cancel the close, and then ClosedPanel when a panel is
        ''' closed.
        ''' </summary>
        Public Event ClosingPanel As DockPanelCancelEventHandler
        Public Event ClosedPanel As DockPanelEventHandler
        Public Event LayoutUpgrade As XtraLayout.LayoutUpgradeEventHandler

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function AddPanel(ByVal dock As DockingStyle) As DockPanel
            Dim panel As New DockPanel() With {.Dock = dock}
            RootPanels.Add(panel)
            Form?.Controls.Add(panel)
            Return panel
        End Function
    End Class

    Public Class DockPanelCollection
        Inherits List(Of DockPanel)
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As DockPanel
            Get
                Return Find(Function(p) p.Name = name)
            End Get
        End Property
    End Class

    Public Class DockPanelEventArgs
        Inherits EventArgs
        Public Sub New(ByVal panel As DockPanel)
            Me.Panel = panel
        End Sub
        Public ReadOnly Property Panel As DockPanel
    End Class

    Public Class DockPanelCancelEventArgs
        Inherits DockPanelEventArgs
        Public Sub New(ByVal panel As DockPanel)
            MyBase.New(panel)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub DockPanelEventHandler(ByVal sender As Object, ByVal e As DockPanelEventArgs)
    Public Delegate Sub DockPanelCancelEventHandler(ByVal sender As Object, ByVal e As DockPanelCancelEventArgs)

    Public Class DockPanel
        Inherits Panel

        Private _dock As DockingStyle
        Private _visibility As DockVisibility

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
        End Sub

        Public Property ID As Guid
        Public Property FloatVertical As Boolean
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Property SavedParent As DockPanel
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Property Image As Image
        Public Property Hint As String
        Public Property TabText As String
        Public Property ImageIndex As Integer = -1
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()
        Public Property ControlContainer As ControlContainer
        Public ReadOnly Property Options As New DockPanelOptions()

        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(ByVal value As DockingStyle)
                _dock = value
                ' Float maps to DockStyle.None here, so the panel stays inside its parent.
                ' DevExpress moves a floating panel to a separate floating form.
                MyBase.Dock = If(value = DockingStyle.Left, DockStyle.Left, If(value = DockingStyle.Right, DockStyle.Right,
                    If(value = DockingStyle.Top, DockStyle.Top, If(value = DockingStyle.Bottom, DockStyle.Bottom,
                    If(value = DockingStyle.Fill, DockStyle.Fill, DockStyle.None)))))
            End Set
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(ByVal value As DockVisibility)
                _visibility = value
                Visible = value = DockVisibility.Visible OrElse (value = DockVisibility.AutoHide AndAlso Not TypeOf Parent Is AutoHideContainer AndAlso Visible)
                TryCast(Parent, AutoHideContainer)?.Invalidate()
            End Set
        End Property

        Public Sub Close()
            Visibility = DockVisibility.Hidden
        End Sub

        ' Shown out of its auto-hide strip: placed by the strip rather than docked.
        Friend Sub SetDockNone()
            MyBase.Dock = DockStyle.None
        End Sub

        Public Sub Show()
            Visibility = DockVisibility.Visible
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawString(Text, Font, SystemBrushes.ControlText, 2, 2)
        End Sub

        ' The control container fills the panel under its caption at whatever size the panel is shown (an auto-hide
        ' panel takes its strip's height), so controls docked at its bottom stay in sight.
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            For Each panelContainer In Controls.OfType(Of ControlContainer)()
                panelContainer.SetBounds(2, 24, ClientSize.Width - 4, ClientSize.Height - 26)
            Next
            MyBase.OnLayout(e)
        End Sub
    End Class

    Public Class ControlContainer
        Inherits Panel
    End Class

    Public Class AutoHideContainer
        Inherits Panel

        ' The panels whose captions the strip shows (those of its own that are not hidden), with their places in it.
        Private Function Slots() As List(Of KeyValuePair(Of DockPanel, Rectangle))
            Dim slotList As New List(Of KeyValuePair(Of DockPanel, Rectangle))
            Dim y As Integer = 2
            For Each panel As DockPanel In _panels.Where(Function(p) p.Visibility <> DockVisibility.Hidden)
                Dim length As Integer = TextRenderer.MeasureText(panel.Text, Font).Width + 12
                slotList.Add(New KeyValuePair(Of DockPanel, Rectangle)(panel, New Rectangle(1, y, ClientSize.Width - 2, length)))
                y += length + 2
            Next
            Return slotList
        End Function

        Private ReadOnly _panels As New List(Of DockPanel)
        Private _shown As DockPanel

        ' A panel put in the strip waits, hidden, to be shown beside it.
        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is DockPanel AndAlso Not _panels.Contains(DirectCast(e.Control, DockPanel)) Then
                _panels.Add(DirectCast(e.Control, DockPanel))
                e.Control.Visible = False
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each slot In Slots()
                e.Graphics.DrawRectangle(If(slot.Key Is _shown, SystemPens.Highlight, SystemPens.ControlDark), slot.Value)
                Dim state = e.Graphics.Save()
                e.Graphics.TranslateTransform(slot.Value.Right - 3, slot.Value.Top + 6)
                e.Graphics.RotateTransform(90)
                e.Graphics.DrawString(slot.Key.Text, Font, SystemBrushes.ControlText, 0, 0)
                e.Graphics.Restore(state)
            Next
        End Sub

        ' A click on a caption shows its panel over the form, next to the strip (its original width), or hides it.
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim slot = Slots().FirstOrDefault(Function(s) s.Value.Contains(e.Location))
            If slot.Key Is Nothing Then Return
            If _shown IsNot Nothing Then _shown.Visible = False
            If slot.Key Is _shown Then
                _shown = Nothing
            Else
                _shown = slot.Key
                Dim width As Integer = If(_shown.OriginalSize.Width > 0, _shown.OriginalSize.Width, _shown.Width)
                Parent.Controls.Add(_shown)
                MyBase.Controls.Remove(_shown)
                _shown.SetDockNone()
                _shown.Bounds = New Rectangle(If(Dock = DockStyle.Left, Right, Left - width), Top, width, Height)
                _shown.Visible = True
                _shown.BringToFront()
            End If
            Invalidate()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking.Helpers
    Public Enum DockMode
        VS2005
        Standard
    End Enum
End Namespace
