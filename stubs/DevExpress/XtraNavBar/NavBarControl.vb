' Stand-in for DevExpress.XtraNavBar: a NavBarControl is a Windows Forms Panel listing its groups; an expanded group
' shows its links as link labels (or its control container), and a click on a link raises the item's LinkClicked and
' the control's LinkClicked. View and paint settings are plain properties.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraNavBar
    Public Enum NavBarGroupStyle
        [Default]
        SmallIconsText
        SmallIconsList
        LargeIconsText
        LargeIconsList
        ControlContainer
    End Enum

    <Flags()>
    Public Enum NavBarDragDrop
        None = 0
        [Default] = 1
        AllowDrag = 2
        AllowDrop = 4
        AllowOuterDrop = 8
    End Enum

    Public Class NavBarLinkEventArgs
        Inherits EventArgs

        Public Sub New(ByVal link As NavBarItemLink)
            Me.Link = link
        End Sub

        Public ReadOnly Property Link As NavBarItemLink
    End Class

    Public Delegate Sub NavBarLinkEventHandler(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)

    Public Class NavBarItemLink
        Public Sub New(ByVal item As NavBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As NavBarItem
        Public Property Group As NavBarGroup

        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class NavElement
        Inherits Component

        Private _caption As String = ""
        Private _visible As Boolean = True

        Public Property Name As String
        Public Property Hint As String
        Public Property Tag As Object
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property NavBar As NavBarControl
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                NavBar?.ShowGroups()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                NavBar?.ShowGroups()
            End Set
        End Property
    End Class

    Public Class NavBarItem
        Inherits NavElement

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Property Enabled As Boolean = True
        Public Property CanDrag As Boolean = True
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event LinkPressed As NavBarLinkEventHandler

        Friend Sub OnLinkClicked(ByVal e As NavBarLinkEventArgs)
            RaiseEvent LinkPressed(Me, e)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class

    Public Class NavLinkCollection
        Inherits Collection(Of NavBarItemLink)

        Private ReadOnly _group As NavBarGroup

        Public Sub New(ByVal group As NavBarGroup)
            _group = group
        End Sub

        Public Overloads Function Add(ByVal item As NavBarItem) As NavBarItemLink
            Dim link As New NavBarItemLink(item)
            Add(link)
            Return link
        End Function

        Public Sub AddRange(ByVal links As NavBarItemLink())
            For Each l In links
                Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NavBarItemLink)
            item.Group = _group
            MyBase.InsertItem(index, item)
            _group.NavBar?.ShowGroups()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _group.NavBar?.ShowGroups()
        End Sub

        Public Sub SortByCaption()
            Dim sorted = Me.OrderBy(Function(l) l.Caption, StringComparer.CurrentCultureIgnoreCase).ToList()
            Items.Clear()
            For Each l In sorted
                Items.Add(l)
            Next
            _group.NavBar?.ShowGroups()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _group.NavBar?.ShowGroups()
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits NavElement

        Private _expanded As Boolean

        Public Sub New()
            ItemLinks = New NavLinkCollection(Me)
        End Sub

        Public Sub New(ByVal caption As String)
            Me.New()
            Me.Caption = caption
        End Sub

        Public ReadOnly Property ItemLinks As NavLinkCollection
        Public Property GroupStyle As NavBarGroupStyle
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Property GroupClientHeight As Integer = 80
        Public Property GroupCaptionUseImage As Integer
        Public Property DragDropFlags As NavBarDragDrop
        Public Property TopVisibleLinkIndex As Integer
        Public Property SelectedLinkIndex As Integer = -1
        Public ReadOnly Property AppearanceBackground As New Utils.AppearanceObject()

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                _expanded = value
                NavBar?.ShowGroups()
                If value Then NavBar?.ScrollToGroup(Me)
            End Set
        End Property

        Public Function AddItem() As NavBarItemLink
            Dim item As New NavBarItem()
            NavBar?.Items.Add(item)
            Return ItemLinks.Add(item)
        End Function
    End Class

    Public Class NavElementCollection(Of T As NavElement)
        Inherits Collection(Of T)

        Private ReadOnly _owner As NavBarControl

        Public Sub New(ByVal owner As NavBarControl)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal elements As T())
            For Each e In elements
                Add(e)
            Next
        End Sub

        Public Overloads Function Add() As T
            Dim e = Activator.CreateInstance(Of T)()
            Add(e)
            Return e
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Return Me.FirstOrDefault(Function(e) e.Name = name OrElse e.Caption = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.NavBar = _owner
            MyBase.InsertItem(index, item)
            _owner.ShowGroups()
        End Sub
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Public Class OptionsNavPane
        Public Property ExpandedWidth As Integer
        Public Property ShowOverflowPanel As Boolean = True
        Public Property ShowExpandButton As Boolean = True
        Public Property NavPaneState As Integer
    End Class

    Public Enum NavBarHitTest
        None
        GroupCaption
        Link
        HeaderButton
        OverflowPanel
        OverflowPanelButton
        ContentButton
    End Enum

    Public Class NavBarHitInfo
        Public Property HitTest As NavBarHitTest
        Public Property Link As NavBarItemLink
        Public Property Group As NavBarGroup
        Public Property InLink As Boolean
        Public Property InGroupCaption As Boolean
    End Class

    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize

        Private _activeGroup As NavBarGroup
        Private _initializing As Boolean

        Public Sub New()
            Groups = New NavElementCollection(Of NavBarGroup)(Me)
            Items = New NavElementCollection(Of NavBarItem)(Me)
            AutoScroll = True
        End Sub

        Public ReadOnly Property Groups As NavElementCollection(Of NavBarGroup)
        Public ReadOnly Property Items As NavElementCollection(Of NavBarItem)
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane()
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()
        Public Property View As Object
        Public Property PaintStyleKind As Integer
        Public Property PaintStyleName As String
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property StoreDefaultPaintStyleName As Boolean
        Public Property SkinExplorerBarViewScrollStyle As Integer
        Public Property LinkSelectionMode As Integer
        Public Property DragDropFlags As NavBarDragDrop
        Public Property ExplorerBarShowGroupButtons As Boolean = True
        Public Property ExplorerBarGroupInterval As Integer
        Public Property ShowGroupHint As Boolean
        Public Property AllowSelectedLink As Boolean

        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event LinkPressed As NavBarLinkEventHandler
        Public Event ActiveGroupChanged As EventHandler

        Public Property ActiveGroup As NavBarGroup
            Get
                Return If(_activeGroup, Groups.FirstOrDefault())
            End Get
            Set(ByVal value As NavBarGroup)
                _activeGroup = value
                If value IsNot Nothing Then value.Expanded = True
                RaiseEvent ActiveGroupChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Function CalcHitInfo(ByVal point As Point) As NavBarHitInfo
            Dim hit As New ViewInfo.NavBarNavigagationPaneHitInfo()
            Dim c = GetChildAtPoint(point, GetChildAtPointSkip.Invisible)
            If c IsNot Nothing Then
                hit.Link = TryCast(c.Tag, NavBarItemLink)
                hit.InLink = hit.Link IsNot Nothing
                hit.Group = TryCast(c.Tag, NavBarGroup)
                hit.InGroupCaption = hit.Group IsNot Nothing
                hit.HitTest = If(hit.InLink, NavBarHitTest.Link, If(hit.InGroupCaption, NavBarHitTest.GroupCaption, NavBarHitTest.None))
            End If
            Return hit
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ShowGroups()
        End Sub

        Public Sub BeginUpdate()
            _initializing = True
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        ' Lays the groups out top to bottom: a caption button per group, then its links or its container. The bar
        ' scrolls when they are taller than it, and stays where it was scrolled to.
        Friend Sub ShowGroups()
            If _initializing Then Return
            Dim scrolled = -AutoScrollPosition.Y
            AutoScrollPosition = Point.Empty
            SuspendLayout()
            For Each c In Controls.Cast(Of Control)().Where(Function(x) Not TypeOf x Is NavBarGroupControlContainer).ToList()
                Controls.Remove(c)
                c.Dispose()
            Next
            Dim y = 0
            For Each group In Groups.Where(Function(g) g.Visible)
                Dim header As New Button() With {.Text = group.Caption, .Tag = group, .Location = New Point(0, y), .Width = Math.Max(ClientSize.Width, 60), .Height = 24,
                                                 .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
                Dim g = group
                AddHandler header.Click, Sub() g.Expanded = Not g.Expanded
                AddHandler header.MouseUp, Sub(s, e)
                                               ' The click has laid the bar out again: the mouse-up counts on the group's header where it now stands.
                                               Dim shown = If(GroupHeader(g), header)
                                               OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + shown.Left, e.Y + shown.Top, e.Delta))
                                           End Sub
                Controls.Add(header)
                y += header.Height
                If Not group.Expanded Then
                    If group.ControlContainer IsNot Nothing Then group.ControlContainer.Visible = False
                    Continue For
                End If
                If group.GroupStyle = NavBarGroupStyle.ControlContainer AndAlso group.ControlContainer IsNot Nothing Then
                    If group.ControlContainer.Parent IsNot Me Then Controls.Add(group.ControlContainer)
                    group.ControlContainer.SetBounds(0, y, Math.Max(ClientSize.Width, 60), group.GroupClientHeight)
                    group.ControlContainer.Visible = True
                    y += group.GroupClientHeight
                    Continue For
                End If
                For Each link In group.ItemLinks.Where(Function(l) l.Item.Visible)
                    Dim label As New LinkLabel() With {.Text = link.Caption, .Tag = link, .Location = New Point(12, y + 2), .AutoSize = True, .Enabled = link.Item.Enabled}
                    Dim l = link
                    AddHandler label.LinkClicked, Sub() ClickLink(l)
                    Controls.Add(label)
                    y += 22
                Next
            Next
            ResumeLayout()
            AutoScrollPosition = New Point(0, scrolled)
        End Sub

        Private Function GroupHeader(ByVal group As NavBarGroup) As Button
            Return Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Tag Is group)
        End Function

        ' A group expanded is scrolled to the top of the bar, its links below it.
        Friend Sub ScrollToGroup(ByVal group As NavBarGroup)
            Dim header = GroupHeader(group)
            If header IsNot Nothing Then AutoScrollPosition = New Point(0, header.Top - AutoScrollPosition.Y)
        End Sub

        ' Mouse-up comes as a DXMouseEventArgs, as the program's handlers take it; one on a group header counts as the control's own.
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(Utils.DXMouseEventArgs.GetMouseArgs(e))
        End Sub

        Public Sub ClickLink(ByVal link As NavBarItemLink)
            Dim e As New NavBarLinkEventArgs(link)
            RaiseEvent LinkPressed(Me, e)
            link.Item.OnLinkClicked(e)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraNavBar.ViewInfo
    Public Class NavBarNavigagationPaneHitInfo
        Inherits NavBarHitInfo
        Public Property InOverflowPanel As Boolean
        Public Property OverflowPanelButtonIndex As Integer = -1
        Public Property InHeaderButton As Boolean
    End Class

    Public Class NavigationPaneViewInfo
        Public Property OverflowPanelButton As Object
        Public ReadOnly Property OverflowInfo As New NavigationPaneOverflowPanelInfo()
    End Class

    ' The buttons of the pane's overflow panel.
    Public Class NavigationPaneOverflowPanelInfo
        Public ReadOnly Property Buttons As New List(Of NavigationPaneOverflowPanelObjectInfo)
    End Class

    Public Class NavigationPaneOverflowPanelObjectInfo
        Public Property Group As NavBarGroup
        Public Property HintText As String
    End Class

    Public Class SkinNavigationPaneViewInfoRegistrator
    End Class
End Namespace
