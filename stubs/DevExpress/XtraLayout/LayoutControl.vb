' Stand-in for DevExpress.XtraLayout: a LayoutControl is a Windows Forms Panel whose controls keep the places the designer
' gave them, those at its edges taking the room it has beyond or short of its designed size, and scrolling what
' does not fit. Its layout items hold their control and caption: the panel paints each shown caption left of its control,
' an item's Visibility shows or hides its control, a disabled group disables its items' controls, items can be hidden
' to and restored from the hidden list, and a tabbed group shows the controls of its selected page only. The customization window puts a hidden item into a group
' (its control below the group's) or hides a shown one, and a right-click on a shown one gives the layout's menu (Rename);
' a saved layout keeps each shown item's group and place, and restoring it puts each item in the group it names and hides
' the items it does not name; the print preview prints the layout as a picture. Appearance and customization settings
' are plain.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    Public Enum InsertType
        Left
        Top
        Right
        Bottom
    End Enum

    Public Class LayoutGroupEventArgs
        Inherits EventArgs

        Public Sub New(ByVal group As LayoutGroup)
            Me.Group = group
        End Sub

        Public ReadOnly Property Group As LayoutGroup
    End Class

    Public Delegate Sub LayoutGroupEventHandler(ByVal sender As Object, ByVal e As LayoutGroupEventArgs)

    Public Structure Padding
        Public Sub New(ByVal all As Integer)
            Me.New(all, all, all, all)
        End Sub

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub

        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
    End Enum

    Public Enum TextAlignMode
        AlignInLayoutControl
        AlignInGroups
        AlignInGroupsRecursive
        CustomSize
        AutoSize
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions
        AlignLocal
        AlignWithChildren
    End Enum

    Public Enum ItemDragDropMode
        [Default]
        Allow
        Disable
    End Enum

    Public Class OptionsItemText
        Public Property TextToControlDistance As Integer
        Public Property TextAlignMode As TextAlignMode
    End Class

    Public Class OptionsItemTextGroup
        Public Property TextToControlDistance As Integer
        Public Property TextAlignMode As TextAlignModeGroup
    End Class

    Public Class TabPageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class BaseLayoutItemOptionsToolTip
        Public Property ToolTip As String = ""
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public Property IconToolTip As String = ""
        Public Property IconToolTipTitle As String = ""
        Public Property IconToolTipIconType As ToolTipIconType
    End Class

    Public Class BaseLayoutItemCustomizationOptions
        Public Property AllowDrag As ItemDragDropMode
        Public Property AllowDrop As ItemDragDropMode
    End Class

    Public Class LayoutAppearanceCollection
        Public ReadOnly Property Control As New AppearanceObject
        Public ReadOnly Property DisabledLayoutItem As New AppearanceObject
        Public ReadOnly Property DisabledLayoutGroupCaption As New AppearanceObject
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
        Public Property DefaultSaveDirectory As String = ""
        Public Property DefaultRestoreDirectory As String = ""
        Public Property ShowPropertyGrid As Boolean
    End Class

    Public Class OptionsSerialization
        Public Property DiscardOldItems As Boolean
        Public Property RestoreAppearanceItemCaption As Boolean
        Public Property RestoreAppearanceTabPage As Boolean
        Public Property RestoreLayoutGroupAppearanceGroup As Boolean
    End Class

    Public Class OptionsView
        Public Property AllowHotTrack As Boolean
    End Class

    Public Class LayoutItemCollection
        Inherits Collection(Of BaseLayoutItem)

        Private ReadOnly _owner As LayoutGroup

        Public Sub New()
        End Sub

        Friend Sub New(ByVal owner As LayoutGroup)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal items As BaseLayoutItem())
            For Each item As BaseLayoutItem In items
                Add(item)
            Next
        End Sub

        Public Function FindByName(ByVal name As String) As BaseLayoutItem
            Return Me.FirstOrDefault(Function(i) i.Name = name)
        End Function

        ' The layout whose hidden items these are: it hosts the controls of the items added.
        Friend Layout As LayoutControl

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            If _owner IsNot Nothing Then item.Parent = _owner
            If Layout IsNot Nothing AndAlso TypeOf item Is LayoutControlItem Then CType(item, LayoutControlItem).HiddenIn = Layout
        End Sub
    End Class

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _text As String = ""
        Private _visibility As LayoutVisibility

        Public Event TextChanged As EventHandler

        Public Property Name As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property MaxSize As Size

        Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(ByVal value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property
        Private _minSize As Size

        ' A layout's root, unless given one, needs the room its shown controls take (with the margin left of them).
        Public Property MinSize As Size
            Get
                If Not _minSize.IsEmpty OrElse Owner Is Nothing OrElse Owner.Root IsNot Me Then Return _minSize
                Dim shown As List(Of Control) = Owner.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
                If shown.Count = 0 Then Return _minSize
                Dim margin As Integer = shown.Min(Function(c) Math.Min(c.Left, c.Top))
                Return New Size(shown.Max(Function(c) c.Right) + margin, shown.Max(Function(c) c.Bottom) + margin)
            End Get
            Set(ByVal value As Size)
                _minSize = value
            End Set
        End Property
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As Locations
        Public Property TextToControlDistance As Integer
        Public Property TextAlignMode As TextAlignModeItem
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property Spacing As Utils.Padding
        Public Property Padding As Utils.Padding
        Public Property AllowHotTrack As Boolean
        Public Property AllowHide As Boolean = True
        Public Property AllowHtmlStringInCaption As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property Tag As Object
        Public Property Image As Image
        Public Property ImageAlignment As ContentAlignment
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
        Public ReadOnly Property OptionsToolTip As New BaseLayoutItemOptionsToolTip
        Public ReadOnly Property OptionsCustomization As New BaseLayoutItemCustomizationOptions
        Public Property Parent As LayoutGroup
        Public Property Owner As LayoutControl
        Friend TabParent As TabbedGroup

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                RaiseEvent TextChanged(Me, EventArgs.Empty)
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(ByVal value As LayoutVisibility)
                _visibility = value
                ShowControls()
            End Set
        End Property

        ' Whether the item is out of the layout (in its hidden list).
        Public ReadOnly Property IsHidden As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.HiddenItems.Contains(Me)
            End Get
        End Property

        ' Shown unless it, or a group it is in, is hidden or never visible at run time.
        Friend Overridable ReadOnly Property Shown As Boolean
            Get
                If IsHidden OrElse Visibility = LayoutVisibility.Never OrElse Visibility = LayoutVisibility.OnlyInCustomization Then Return False
                If TabParent IsNot Nothing Then Return TabParent.ShowsPage(Me)
                Return Parent Is Nothing OrElse Parent.ShowsChild(Me)
            End Get
        End Property

        ' Shows or hides the controls this item holds.
        Friend Overridable Sub ShowControls()
        End Sub

        Public Sub HideToCustomization()
            If Owner Is Nothing Then Return
            If Parent IsNot Nothing Then Parent.Items.Remove(Me)
            If Not Owner.HiddenItems.Contains(Me) Then Owner.HiddenItems.Add(Me)
            ShowControls()
        End Sub

        Public Sub RestoreFromCustomization()
            RestoreFromCustomization(Nothing, InsertType.Bottom)
        End Sub

        ' Only a hidden item comes back; one in the layout stays where it is.
        Public Sub RestoreFromCustomization(ByVal baseItem As BaseLayoutItem, ByVal insertType As InsertType)
            If Owner Is Nothing OrElse Not IsHidden Then Return
            Owner.HiddenItems.Remove(Me)
            ' A tab page stays among its tabbed group's pages.
            Dim group As LayoutGroup = If(baseItem IsNot Nothing AndAlso baseItem.Parent IsNot Nothing, baseItem.Parent, If(TabParent Is Nothing, Owner.Root, Nothing))
            If group IsNot Nothing AndAlso Not group.Items.Contains(Me) Then group.Items.Add(Me)
            ShowControls()
        End Sub

        ' Back from the hidden items into the given group (an item hidden since it was made learns its layout from
        ' the group); a control with no place yet, put in a tab page, takes the place the pages give their controls.
        Public Sub RestoreFromCustomization(ByVal parent As LayoutGroup)
            If Owner Is Nothing AndAlso parent IsNot Nothing Then Owner = parent.Owner
            If Owner Is Nothing Then Return
            Owner.HiddenItems.Remove(Me)
            If parent IsNot Nothing AndAlso Not parent.Items.Contains(Me) Then parent.Items.Add(Me)
            Dim control As Control = TryCast(Me, LayoutControlItem)?.Control
            If control IsNot Nothing AndAlso control.Location.IsEmpty AndAlso parent?.TabParent IsNot Nothing Then
                Dim area As Rectangle = Owner.PageArea(parent.TabParent, control)
                If Not area.IsEmpty Then control.Bounds = area
            End If
            ShowControls()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' The base of the items that are not groups.
    ' An item that is not a group.
    Public MustInherit Class LayoutItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutControlItem
        Inherits LayoutItem

        Private _control As Control

        Public Property ControlAlignment As ContentAlignment
        Public Property TrimClientAreaToControl As Boolean = True
        Public Property FillControlToClientArea As Boolean = True

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(ByVal value As Control)
                _control = value
                If HiddenIn IsNot Nothing AndAlso value IsNot Nothing AndAlso value.Parent Is Nothing Then HiddenIn.Controls.Add(value)
                ShowControls()
            End Set
        End Property

        ' The layout whose hidden items this is one of: it hosts the item's control.
        Friend HiddenIn As LayoutControl

        ' The name the designer sets stands until a control is given.
        Private _controlName As String = ""

        Public Property ControlName As String
            Get
                Return If(_control Is Nothing, _controlName, _control.Name)
            End Get
            Set(ByVal value As String)
                _controlName = value
            End Set
        End Property

        Friend Overrides Sub ShowControls()
            If _control IsNot Nothing AndAlso Owner IsNot Nothing Then
                ' The layout hosts its items' controls, hidden items' too.
                If _control.Parent Is Nothing Then Owner.Controls.Add(_control)
                _control.Visible = Shown
                Owner.Invalidate()
            End If
        End Sub
    End Class

    Public Class EmptySpaceItem
        Inherits LayoutControlItem
    End Class

    Public Class SimpleSeparator
        Inherits EmptySpaceItem
    End Class

    Public Class SplitterItem
        Inherits EmptySpaceItem
    End Class

    ' A caption on its own, painted by the layout at the item's place.
    Public Class SimpleLabelItem
        Inherits EmptySpaceItem
    End Class

    Public Class LayoutGroup
        Inherits BaseLayoutItem

        Public Sub New()
            Items = New LayoutItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As LayoutItemCollection
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property AllowDrawBackground As Boolean = True
        Private _enabled As Boolean = True
        Private ReadOnly _disabled As New HashSet(Of Control)

        ' Disabling a group disables its items' controls; enabling it again enables only those it disabled. A control
        ' reads as disabled while its window is (Mono disables the windows under a modal dialog): it counts as enabled.
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                If Not value Then _disabled.UnionWith(LayoutControl.AllItems(Me).OfType(Of LayoutControlItem)().Select(Function(i) i.Control).Where(Function(c) c IsNot Nothing AndAlso (c.Enabled OrElse (c.Parent IsNot Nothing AndAlso Not c.Parent.Enabled))))
                For Each c As Control In _disabled
                    c.Enabled = value
                Next
                If value Then _disabled.Clear()
            End Set
        End Property
        Public Property CaptionImage As Image
        Public Property CaptionImageVisible As Boolean = True
        Public Property CaptionImagePadding As Utils.Padding
        Public Property ContentImageAlignment As ContentAlignment
        Public Property ExpandButtonVisible As Boolean
        Public Property ExpandButtonLocation As GroupElementLocation
        Public Property ExpandButtonMode As DevExpress.Utils.Controls.ExpandButtonMode
        Public Property ExpandOnDoubleClick As Boolean
        Private _expanded As Boolean = True
        Friend CollapsedBy As Integer

        ' A collapsed group hides its items, and the layout moves what lies below it up into its room.
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                ShowControls()
                Owner?.OnGroupExpandChanged(Me)
            End Set
        End Property
        Public ReadOnly Property OptionsItemText As New OptionsItemTextGroup
        Public ReadOnly Property AppearanceGroup As New AppearanceObject
        Public ReadOnly Property AppearanceTabPage As New TabPageAppearance

        Friend Overridable Function ShowsChild(ByVal child As BaseLayoutItem) As Boolean
            Return Shown AndAlso _expanded
        End Function

        Friend Overrides Sub ShowControls()
            For Each item As BaseLayoutItem In Items
                item.Owner = Owner
                item.ShowControls()
            Next
        End Sub

        Public Function AddItem() As LayoutControlItem
            Return AddItem(New LayoutControlItem(), Nothing, InsertType.Bottom)
        End Function

        Public Function AddItem(ByVal item As BaseLayoutItem) As BaseLayoutItem
            Return AddItem(item, Nothing, InsertType.Bottom)
        End Function

        Public Function AddItem(ByVal item As BaseLayoutItem, ByVal baseItem As BaseLayoutItem, ByVal insertType As InsertType) As BaseLayoutItem
            item.Owner = Owner
            Dim index As Integer = If(baseItem Is Nothing, -1, Items.IndexOf(baseItem))
            If index < 0 Then Items.Add(item) Else Items.Insert(If(insertType = InsertType.Right OrElse insertType = InsertType.Bottom, index + 1, index), item)
            If TypeOf item Is LayoutControlItem AndAlso Owner IsNot Nothing AndAlso CType(item, LayoutControlItem).Control IsNot Nothing Then
                Owner.Controls.Add(CType(item, LayoutControlItem).Control)
            End If
            item.ShowControls()
            Return item
        End Function

        Public Sub Remove(ByVal item As BaseLayoutItem)
            Items.Remove(item)
            If TypeOf item Is LayoutControlItem AndAlso CType(item, LayoutControlItem).Control IsNot Nothing Then CType(item, LayoutControlItem).Control.Visible = False
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits LayoutGroup
    End Class

    Public Class TabbedGroup
        Inherits BaseLayoutItem

        Private _selected As LayoutGroup

        Public Event SelectedPageChanged As EventHandler

        Public ReadOnly Property TabPages As New TabbedGroupPages
        Public Property MultiLine As DefaultBoolean
        Public Property ShowTabHeader As DefaultBoolean
        Public Property HeaderAutoFill As DefaultBoolean
        Public ReadOnly Property AppearanceTabPage As New TabPageAppearance

        Public Function AddTabPage() As LayoutControlGroup
            Dim page As New LayoutControlGroup With {.Owner = Owner, .TabParent = Me}
            TabPages.Add(page)
            Return page
        End Function

        Public Property SelectedTabPage As LayoutGroup
            Get
                Return If(_selected, TabPages.FirstOrDefault())
            End Get
            Set(ByVal value As LayoutGroup)
                _selected = value
                ShowControls()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(SelectedTabPage)
            End Get
            Set(ByVal value As Integer)
                ' The designer may set it before the pages are added; the first page is then selected.
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TabPages(value)
            End Set
        End Property

        Friend Overrides Sub ShowControls()
            For Each page As LayoutGroup In TabPages
                page.TabParent = Me
                page.Owner = Owner
            Next
            For Each page As LayoutGroup In TabPages
                page.ShowControls()
            Next
        End Sub

        Friend Function ShowsPage(ByVal page As BaseLayoutItem) As Boolean
            Return Shown AndAlso page Is SelectedTabPage
        End Function
    End Class

    Public Class TabbedControlGroup
        Inherits TabbedGroup
    End Class

    Public Class TabbedGroupPages
        Inherits Collection(Of LayoutGroup)

        Public Sub AddRange(ByVal pages As BaseLayoutItem())
            For Each page As BaseLayoutItem In pages
                Add(CType(page, LayoutGroup))
            Next
        End Sub

        Public Function FindByName(ByVal name As String) As LayoutGroup
            Return Me.FirstOrDefault(Function(p) p.Name = name)
        End Function
    End Class

    ' What the program reads of a layout through this interface.
    Public Interface ILayoutControl
        Property EnableCustomizationMode As Boolean
    End Interface

    Public Class LayoutHitInfo
        Public Property Item As BaseLayoutItem
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public Property HitInfo As New LayoutHitInfo
        Public Property Menu As DevExpress.Utils.Menu.DXPopupMenu
        Public Property Allow As Boolean = True
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs)

    Public Delegate Sub LayoutUpgradeEventHandler(ByVal sender As Object, ByVal e As LayoutUpgadeEventArgs)

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize, IStyleController, ILayoutControl

        Private _root As LayoutControlGroup

        Public Event LayoutUpgrade As LayoutUpgradeEventHandler
        Public Event GroupExpandChanged As LayoutGroupEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event ShowCustomization As EventHandler
        Public Event HideCustomization As EventHandler

        Public Property EnableCustomizationMode As Boolean Implements ILayoutControl.EnableCustomizationMode


        Public Property AllowCustomizationMenu As Boolean = True
        Public ReadOnly Property HiddenItems As New LayoutItemCollection With {.Layout = Me}
        Public ReadOnly Property Appearance As New LayoutAppearanceCollection
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsSerialization As New OptionsSerialization
        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property LayoutVersion As String = ""

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(ByVal value As LayoutControlGroup)
                _root = value
            End Set
        End Property

        ' Every item of the layout, hidden ones included.
        Public ReadOnly Property Items As LayoutItemCollection
            Get
                Dim all As New LayoutItemCollection
                For Each item As BaseLayoutItem In AllItems(_root).Concat(HiddenItems)
                    all.Add(item)
                Next
                Return all
            End Get
        End Property

        Friend Shared Iterator Function AllItems(ByVal item As BaseLayoutItem) As IEnumerable(Of BaseLayoutItem)
            If item Is Nothing Then Return
            Yield item
            Dim children As IEnumerable(Of BaseLayoutItem) = If(TypeOf item Is LayoutGroup, CType(item, LayoutGroup).Items, If(TypeOf item Is TabbedGroup, CType(item, TabbedGroup).TabPages.Cast(Of BaseLayoutItem)(), Enumerable.Empty(Of BaseLayoutItem)()))
            For Each child As BaseLayoutItem In children
                For Each inner As BaseLayoutItem In AllItems(child)
                    Yield inner
                Next
            Next
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' Every item learns its layout, and the controls are shown as their items say.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each item As BaseLayoutItem In Items
                item.Owner = Me
            Next
            If _root IsNot Nothing Then _root.ShowControls()
            For Each item As BaseLayoutItem In HiddenItems
                item.ShowControls()
            Next
            If _defaultLayout Is Nothing Then
                _defaultLayout = LayoutXml()
                PlaceAsDesigned()
            End If
        End Sub

        ' As the real layout gives its items the room it has: beyond the size the designer gave it, the controls whose
        ' items reach its right edge widen, and the lowest tall ones (grids, panels, notes) grow taller, moving what lies
        ' below them down; in less room those spanning its width narrow and the tall ones shorten, moving what lies below
        ' them up, and what still does not fit scrolls.
        Private _designedSize As Size
        Private ReadOnly _placed As New Dictionary(Of Control, Tuple(Of Rectangle, Boolean, Boolean, Boolean))

        Public Sub New()
            AutoScroll = True
        End Sub

        Private Sub PlaceAsDesigned()
            Dim placed As List(Of Control) = AllItems(_root).OfType(Of LayoutControlItem)().Select(Function(i) i.Control).Where(Function(c) c IsNot Nothing AndAlso c.Parent Is Me).ToList()
            If placed.Count = 0 Then Return
            _designedSize = Size
            Dim left As Integer = placed.Min(Function(c) c.Left), right As Integer = placed.Max(Function(c) c.Right)
            Dim bottom As Integer = placed.Where(Function(c) c.Height >= 40).Select(Function(c) c.Bottom).DefaultIfEmpty().Max()
            For Each c As Control In placed
                c.Anchor = AnchorStyles.Top Or AnchorStyles.Left ' the layout places its controls, not their anchors
                _placed(c) = Tuple.Create(c.Bounds, c.Right >= right - 8, c.Left <= left + 8, c.Bottom >= bottom - 8 AndAlso c.Height >= 40)
            Next
        End Sub

        ' A form scaled to its font scales its layout's controls itself: the places kept are scaled with them.
        Private _scaling As Boolean

        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            _scaling = True
            Try
                MyBase.ScaleControl(factor, specified)
            Finally
                _scaling = False
            End Try
            ScalePlaces(factor)
            ' Mono then moves a control that scales to its own font (a user control) without sizing it: it takes the
            ' size of its place.
            For Each c As ContainerControl In _placed.Keys.OfType(Of ContainerControl)().Where(Function(x) x.Parent Is Me AndAlso x.AutoScaleMode <> AutoScaleMode.Inherit)
                c.Size = _placed(c).Item1.Size
            Next
        End Sub

        ' Mono scales a form sized by its AutoScaleBaseSize through ScaleCore.
        Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
            _scaling = True
            Try
                MyBase.ScaleCore(dx, dy)
            Finally
                _scaling = False
            End Try
            ScalePlaces(New SizeF(dx, dy))
        End Sub

        Private Sub ScalePlaces(ByVal factor As SizeF)
            _designedSize = New Size(CInt(_designedSize.Width * factor.Width), CInt(_designedSize.Height * factor.Height))
            For Each c As Control In _placed.Keys.ToList()
                Dim r As Rectangle = _placed(c).Item1
                _placed(c) = Tuple.Create(New Rectangle(CInt(r.X * factor.Width), CInt(r.Y * factor.Height), CInt(r.Width * factor.Width), CInt(r.Height * factor.Height)), _placed(c).Item2, _placed(c).Item3, _placed(c).Item4)
            Next
        End Sub

        ' The controls of the items below a group that collapses move up to where its controls began (and back down
        ' when it expands again); then GroupExpandChanged.
        Friend Sub OnGroupExpandChanged(ByVal group As LayoutGroup)
            Dim placedIn = Function(items As IEnumerable(Of BaseLayoutItem)) items.SelectMany(Function(i) AllItems(i)).OfType(Of LayoutControlItem)().Select(Function(i) i.Control).Where(Function(c) c IsNot Nothing AndAlso c.Parent Is Me).ToList()
            If group.Parent IsNot Nothing Then
                Dim below = placedIn(group.Parent.Items.Where(Function(i) i IsNot group AndAlso i.Location.Y >= group.Location.Y + group.Size.Height))
                Dim inside = placedIn({group})
                If Not group.Expanded AndAlso below.Count > 0 AndAlso inside.Count > 0 Then group.CollapsedBy = Math.Max(0, below.Min(Function(c) c.Top) - inside.Min(Function(c) c.Top))
                Dim dy As Integer = If(group.Expanded, group.CollapsedBy, -group.CollapsedBy)
                For Each c As Control In below
                    c.Top += dy
                    If _placed.ContainsKey(c) Then
                        Dim r As Rectangle = _placed(c).Item1
                        r.Offset(0, dy)
                        _placed(c) = Tuple.Create(r, _placed(c).Item2, _placed(c).Item3, _placed(c).Item4)
                    End If
                Next
                _designedSize.Height += dy
            End If
            RaiseEvent GroupExpandChanged(Me, New LayoutGroupEventArgs(group))
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _placed.Count = 0 OrElse _scaling Then Return
            Dim dx As Integer = ClientSize.Width - _designedSize.Width, dy As Integer = ClientSize.Height - _designedSize.Height
            Dim growing As List(Of Rectangle) = _placed.Values.Where(Function(p) p.Item4).Select(Function(p) p.Item1).ToList()
            Dim line As Integer = If(growing.Count = 0, Integer.MaxValue, growing.Max(Function(r) r.Bottom))
            Dim shift As Integer = If(growing.Count = 0, 0, Math.Max(dy, growing.Max(Function(r) Math.Min(r.Height, 40) - r.Height)))
            For Each placed As KeyValuePair(Of Control, Tuple(Of Rectangle, Boolean, Boolean, Boolean)) In _placed
                If placed.Key.Parent IsNot Me Then Continue For
                Dim r As Rectangle = placed.Value.Item1
                Dim width As Integer = r.Width + If(placed.Value.Item2 AndAlso (dx > 0 OrElse placed.Value.Item3), dx, 0)
                Dim height As Integer = r.Height + If(placed.Value.Item4, dy, 0)
                placed.Key.SetBounds(r.X + AutoScrollPosition.X, r.Y + If(r.Top >= line, shift, 0) + AutoScrollPosition.Y, Math.Max(width, Math.Min(r.Width, 40)), Math.Max(height, Math.Min(r.Height, 40)))
            Next
        End Sub

        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            ResumeLayout()
            EndInit()
        End Sub

        Private _defaultLayout As XElement

        ' The layout as the user left it, in the serializer's form the program also reads (006 LayoutProcessor):
        ' the layout's version, then for each item its type, name and caption, the group it is in, whether it is
        ' hidden, its visibility and where its control is in the layout (as it lies unscrolled).
        Private Function LayoutXml() As XElement
            Dim named As List(Of BaseLayoutItem) = Items.Where(Function(i) i.Name <> "").Distinct().ToList() ' a hidden tab page once
            Return New XElement("XtraSerializer", LayoutProperty("LayoutVersion", LayoutVersion),
                                New XElement("property", New XAttribute("name", "Items"), named.Select(Function(i) ItemXml(i, named.IndexOf(i) + 1))))
        End Function

        Private Function ItemXml(ByVal item As BaseLayoutItem, ByVal number As Integer) As XElement
            Dim parent As BaseLayoutItem = If(CType(item.TabParent, BaseLayoutItem), item.Parent)
            Dim control As Control = TryCast(item, LayoutControlItem)?.Control
            Return New XElement("property", New XAttribute("name", "Item" & number),
                                LayoutProperty("TypeName", item.GetType().Name), LayoutProperty("Name", item.Name), LayoutProperty("Text", item.Text),
                                LayoutProperty("Parent", parent?.Name), LayoutProperty("Hidden", item.IsHidden), LayoutProperty("Visibility", item.Visibility),
                                LayoutProperty("Bounds", If(control Is Nothing, Nothing, String.Join(",", control.Left - AutoScrollPosition.X, control.Top - AutoScrollPosition.Y, control.Width, control.Height))))
        End Function

        Private Shared Function LayoutProperty(ByVal name As String, ByVal value As Object) As XElement
            Return If(value Is Nothing, Nothing, New XElement("property", New XAttribute("name", name), value.ToString()))
        End Function

        Private Shared Function LayoutValue(ByVal element As XElement, ByVal name As String) As String
            Return element.Elements("property").Where(Function(p) CStr(p.Attribute("name")) = name).Select(Function(p) p.Value).FirstOrDefault()
        End Function

        ' Each item the layout names takes its caption, visibility and place again (shown at the layout's scroll); a tab
        ' page it names that the layout does not have yet is added to its tabbed group; the items it does not name are hidden.
        Private Sub ApplyLayout(ByVal doc As XElement)
            Dim version As String = LayoutValue(doc, "LayoutVersion")
            If version <> LayoutVersion Then RaiseEvent LayoutUpgrade(Me, New LayoutUpgadeEventArgs(version))
            Dim byName As Dictionary(Of String, BaseLayoutItem) = Items.Where(Function(i) i.Name <> "").GroupBy(Function(i) i.Name).ToDictionary(Function(g) g.Key, Function(g) g.First())
            For Each element As XElement In doc.Elements("property").Where(Function(p) CStr(p.Attribute("name")) = "Items").Elements("property")
                Dim item As BaseLayoutItem = Nothing
                Dim parent As BaseLayoutItem = Nothing
                byName.TryGetValue(If(LayoutValue(element, "Parent"), ""), parent)
                If Not byName.TryGetValue(If(LayoutValue(element, "Name"), ""), item) Then
                    If Not TypeOf parent Is TabbedGroup Then Continue For
                    item = CType(parent, TabbedGroup).AddTabPage()
                    item.Name = LayoutValue(element, "Name")
                    byName(item.Name) = item
                End If
                item.Owner = Me
                ' A group saved as a tab page is among that tabbed group's pages, shown or hidden.
                If TypeOf parent Is TabbedGroup AndAlso TypeOf item Is LayoutGroup AndAlso Not CType(parent, TabbedGroup).TabPages.Contains(CType(item, LayoutGroup)) Then
                    CType(parent, TabbedGroup).TabPages.Add(CType(item, LayoutGroup))
                    item.TabParent = CType(parent, TabbedGroup)
                End If
                If LayoutValue(element, "Text") IsNot Nothing Then item.Text = LayoutValue(element, "Text")
                If LayoutValue(element, "Visibility") IsNot Nothing Then item.Visibility = CType([Enum].Parse(GetType(LayoutVisibility), LayoutValue(element, "Visibility")), LayoutVisibility)
                Dim hidden As Boolean = CBool(If(LayoutValue(element, "Hidden"), "False"))
                ' An item the layout puts in another group leaves the one it is in, to be restored into that group below.
                If Not hidden AndAlso TypeOf parent Is LayoutGroup AndAlso item.Parent IsNot Nothing AndAlso item.Parent IsNot parent AndAlso Not item.IsHidden Then item.HideToCustomization()
                If hidden AndAlso Not item.IsHidden Then item.HideToCustomization()
                If Not hidden AndAlso item.IsHidden Then
                    If TypeOf parent Is LayoutGroup Then item.RestoreFromCustomization(CType(parent, LayoutGroup)) Else item.RestoreFromCustomization()
                End If
                Dim control As Control = TryCast(item, LayoutControlItem)?.Control
                If control IsNot Nothing AndAlso LayoutValue(element, "Bounds") IsNot Nothing Then
                    Dim bounds As Integer() = LayoutValue(element, "Bounds").Split(","c).Select(AddressOf Integer.Parse).ToArray()
                    control.Bounds = New Rectangle(bounds(0) + AutoScrollPosition.X, bounds(1) + AutoScrollPosition.Y, bounds(2), bounds(3))
                End If
            Next
            ' The items the layout does not hold are hidden (a group with the items in it).
            Dim held As New HashSet(Of String)(doc.Elements("property").Where(Function(p) CStr(p.Attribute("name")) = "Items").Elements("property").Select(Function(p) LayoutValue(p, "Name")))
            Dim gone As New HashSet(Of BaseLayoutItem)
            For Each item As BaseLayoutItem In AllItems(_root).ToList()
                Dim parent As BaseLayoutItem = If(CType(item.TabParent, BaseLayoutItem), item.Parent)
                If item Is _root Then Continue For
                ' What a hidden group holds stays in it.
                If item.IsHidden OrElse (parent IsNot Nothing AndAlso gone.Contains(parent)) Then
                    gone.Add(item)
                ElseIf Not held.Contains(item.Name) Then
                    gone.Add(item)
                    item.HideToCustomization()
                End If
            Next
        End Sub

        Public Sub SaveLayoutToXml(ByVal path As String)
            LayoutXml().Save(path)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal path As String)
            ApplyLayout(XElement.Load(path))
        End Sub

        ' The layout kept in a value of a key under the user's registry.
        Public Sub SaveLayoutToRegistry(ByVal path As String)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(path)
                key.SetValue("Layout", LayoutXml().ToString())
            End Using
        End Sub

        Public Sub RestoreLayoutFromRegistry(ByVal path As String)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(path)
                If key IsNot Nothing AndAlso key.GetValue("Layout") IsNot Nothing Then ApplyLayout(XElement.Parse(CStr(key.GetValue("Layout"))))
            End Using
        End Sub

        ' Back to the layout the designer made.
        Public Sub RestoreDefaultLayout()
            If _defaultLayout IsNot Nothing Then ApplyLayout(_defaultLayout)
        End Sub

        ' The customization window, in its plainest form: a hidden item picked is put into the group picked (its control
        ' below the controls the group shows), and a shown item picked is hidden again.
        Public Sub ShowCustomizationForm()
            RaiseEvent ShowCustomization(Me, EventArgs.Empty)
            Using window As New Form With {.Text = "Customization", .Size = New Size(640, 480), .StartPosition = FormStartPosition.CenterParent}
                Dim hiddenList As New ListBox With {.Location = New Point(8, 28), .Size = New Size(300, 360)}
                Dim shownList As New ListBox With {.Location = New Point(320, 28), .Size = New Size(300, 360)}
                Dim groupList As New ComboBox With {.Location = New Point(8, 400), .Size = New Size(200, 24), .DropDownStyle = ComboBoxStyle.DropDownList}
                Dim place As New Button With {.Text = "Add to group", .Location = New Point(216, 398), .Size = New Size(92, 26)}
                Dim hide As New Button With {.Text = "Hide", .Location = New Point(320, 398), .Size = New Size(92, 26)}
                Dim close As New Button With {.Text = "Close", .Location = New Point(528, 398), .Size = New Size(92, 26), .DialogResult = DialogResult.OK}
                Dim caption As Func(Of BaseLayoutItem, String) = Function(i) If(i.CustomizationFormText <> "", i.CustomizationFormText, If(i.Text <> "", i.Text, i.Name))
                Dim fill As Action = Sub()
                                         hiddenList.DataSource = HiddenItems.Where(Function(i) i.ShowInCustomizationForm).OrderBy(caption).Select(Function(i) New KeyValuePair(Of String, BaseLayoutItem)(caption(i), i)).ToList()
                                         hiddenList.DisplayMember = "Key"
                                         shownList.DataSource = AllItems(_root).OfType(Of LayoutControlItem)().Where(Function(i) i.Shown AndAlso i.Control IsNot Nothing AndAlso i.AllowHide).Select(Function(i) New KeyValuePair(Of String, BaseLayoutItem)(caption(i), i)).ToList()
                                         shownList.DisplayMember = "Key"
                                     End Sub
                groupList.DataSource = AllItems(_root).OfType(Of LayoutGroup)().Where(Function(g) g.Text <> "").OrderBy(Function(g) g.Text).Select(Function(g) New KeyValuePair(Of String, LayoutGroup)(g.Text, g)).ToList()
                groupList.DisplayMember = "Key"
                fill()
                AddHandler place.Click, Sub()
                                            If hiddenList.SelectedItem Is Nothing OrElse groupList.SelectedItem Is Nothing Then Return
                                            Dim item = CType(hiddenList.SelectedItem, KeyValuePair(Of String, BaseLayoutItem)).Value
                                            Dim group = CType(groupList.SelectedItem, KeyValuePair(Of String, LayoutGroup)).Value
                                            ' The group's page is picked in each tabbed group it lies in, so that the layout shows the group.
                                            Dim page As BaseLayoutItem = group
                                            Do While page IsNot Nothing
                                                If page.TabParent IsNot Nothing Then page.TabParent.SelectedTabPage = CType(page, LayoutGroup)
                                                page = If(CType(page.TabParent, BaseLayoutItem), page.Parent)
                                            Loop
                                            ' Below what the layout shows with the group's page, in line with the group's own controls; on a
                                            ' page that shows nothing, at the top of the place the pages give their controls.
                                            Dim shown = Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
                                            Dim inGroup = AllItems(group).OfType(Of LayoutControlItem)().Select(Function(i) i.Control).Where(Function(c) c IsNot Nothing AndAlso c.Visible).ToList()
                                            item.RestoreFromCustomization(group)
                                            Dim control = TryCast(item, LayoutControlItem)?.Control
                                            If control IsNot Nothing Then
                                                Dim area As Rectangle = If(group.TabParent Is Nothing, Rectangle.Empty, PageArea(group.TabParent, control))
                                                control.Location = New Point(If(inGroup.Count = 0, 120, inGroup.Min(Function(c) c.Left)), If(shown.Count > 0, shown.Max(Function(c) c.Bottom) + 6, If(area.IsEmpty, 40 + AutoScrollPosition.Y, area.Top)))
                                                If control.Width < 200 Then control.Width = If(inGroup.Count = 0, 300, Math.Max(200, inGroup.Max(Function(c) c.Width)))
                                            End If
                                            fill()
                                        End Sub
                AddHandler hide.Click, Sub()
                                           If shownList.SelectedItem Is Nothing Then Return
                                           CType(shownList.SelectedItem, KeyValuePair(Of String, BaseLayoutItem)).Value.HideToCustomization()
                                           fill()
                                       End Sub
                ' A right-click on a layout item shows the layout's menu for it (PopupMenuShowing, in customization mode):
                ' Rename gives the item the caption typed.
                AddHandler shownList.MouseUp, Sub(sender, e)
                                                  Dim index As Integer = shownList.IndexFromPoint(e.Location)
                                                  If e.Button <> MouseButtons.Right OrElse index < 0 Then Return
                                                  shownList.SelectedIndex = index
                                                  Dim item As BaseLayoutItem = CType(shownList.SelectedItem, KeyValuePair(Of String, BaseLayoutItem)).Value
                                                  Dim rename As New DevExpress.Utils.Menu.DXMenuItem(Localization.LayoutLocalizer.Active.GetLocalizedString(Localization.LayoutStringId.MenuItemRename),
                                                                                    Sub()
                                                                                        Dim text As String = Microsoft.VisualBasic.Interaction.InputBox("Caption", rename.Caption, item.Text)
                                                                                        If text <> "" Then item.Text = text : fill()
                                                                                    End Sub)
                                                  Dim args As New PopupMenuShowingEventArgs With {.Menu = New DevExpress.Utils.Menu.DXPopupMenu()}
                                                  args.Menu.Items.Add(rename)
                                                  args.HitInfo.Item = item
                                                  EnableCustomizationMode = True
                                                  RaiseEvent PopupMenuShowing(Me, args)
                                                  If args.Allow Then args.Menu.ShowPopup(shownList, e.Location)
                                              End Sub
                window.Controls.AddRange(New Control() {New Label With {.Text = "Hidden items", .Location = New Point(8, 8), .AutoSize = True}, hiddenList,
                                                         New Label With {.Text = "Layout items", .Location = New Point(320, 8), .AutoSize = True}, shownList, groupList, place, hide, close})
                window.AcceptButton = close
                window.ShowDialog(FindForm())
            End Using
            EnableCustomizationMode = False
            RaiseEvent HideCustomization(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property IsPrintingAvailable As Boolean
            Get
                Return False
            End Get
        End Property

        ' The layout as it shows, printed as a picture of it.
        Public Sub ShowPrintPreview()
            Dim link As New XtraPrinting.PrintableComponentLink() With {.Component = Me}
            link.ShowPreviewDialog()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As BaseLayoutItem In AllItems(_root)
                If Not item.TextVisible OrElse item.Text = "" OrElse Not item.Shown Then Continue For
                If TypeOf item Is SimpleLabelItem Then
                    TextRenderer.DrawText(e.Graphics, item.Text, Font, New Rectangle(item.Location, item.Size), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
                ElseIf TypeOf item Is LayoutControlItem Then
                    Dim c As Control = CType(item, LayoutControlItem).Control
                    If c Is Nothing OrElse c.Parent IsNot Me Then Continue For
                    Dim width As Integer = Math.Max(item.TextSize.Width, TextRenderer.MeasureText(item.Text, Font).Width)
                    Dim area As New Rectangle(c.Left - item.TextToControlDistance - width, c.Top, width, c.Height)
                    ' A caption that this machine's wider font would run under a shown control to its left is drawn
                    ' smaller, in the room left between the two.
                    Dim room As Integer = Controls.Cast(Of Control)().Where(Function(o) o IsNot c AndAlso o.Visible AndAlso o.Right > area.Left AndAlso o.Right < area.Right AndAlso o.Top < area.Bottom AndAlso o.Bottom > area.Top).Select(Function(o) area.Right - o.Right).DefaultIfEmpty(width).Min()
                    Using captionFont As New Font(Font.FontFamily, Font.Size * Math.Max(room, 1) / width, Font.Style)
                        TextRenderer.DrawText(e.Graphics, item.Text, captionFont, New Rectangle(area.Right - room, area.Top, room, area.Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoClipping)
                    End Using
                End If
            Next
            For Each header As KeyValuePair(Of LayoutGroup, Rectangle) In TabHeaders()
                Dim selected As Boolean = header.Key.TabParent.SelectedTabPage Is header.Key
                e.Graphics.FillRectangle(If(selected, SystemBrushes.ControlLightLight, SystemBrushes.Control), header.Value)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, header.Value)
                TextRenderer.DrawText(e.Graphics, header.Key.Text, New Font(Font, If(selected, FontStyle.Bold, FontStyle.Regular)), header.Value, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.SingleLine)
            Next
        End Sub

        ' The place a tabbed group's pages give their controls (with their captions), the given control left out.
        Friend Function PageArea(ByVal group As TabbedGroup, ByVal except As Control) As Rectangle
            Dim area As Rectangle = Rectangle.Empty
            For Each item As LayoutControlItem In group.TabPages.SelectMany(Function(p) AllItems(p)).OfType(Of LayoutControlItem)()
                If item.Control Is Nothing OrElse item.Control Is except OrElse item.Control.Parent IsNot Me Then Continue For
                Dim bounds As Rectangle = item.Control.Bounds
                If item.TextVisible AndAlso item.Text <> "" Then bounds = Rectangle.Union(bounds, New Rectangle(bounds.Left - item.TextToControlDistance - TextRenderer.MeasureText(item.Text, Font).Width, bounds.Top, 1, 1))
                area = If(area.IsEmpty, bounds, Rectangle.Union(area, bounds))
            Next
            Return area
        End Function

        ' The headers of the shown tabbed groups' pages, in a row just above the place their controls take.
        Private Function TabHeaders() As List(Of KeyValuePair(Of LayoutGroup, Rectangle))
            Dim headers As New List(Of KeyValuePair(Of LayoutGroup, Rectangle))
            For Each group As TabbedGroup In AllItems(_root).OfType(Of TabbedGroup)()
                If Not group.Shown Then Continue For
                Dim area As Rectangle = PageArea(group, Nothing)
                If area.IsEmpty Then Continue For
                Dim x As Integer = area.Left
                For Each page As LayoutGroup In group.TabPages
                    If page.IsHidden OrElse page.Visibility = LayoutVisibility.Never OrElse page.Visibility = LayoutVisibility.OnlyInCustomization Then Continue For
                    Dim width As Integer = TextRenderer.MeasureText(page.Text, Font).Width + 12
                    headers.Add(New KeyValuePair(Of LayoutGroup, Rectangle)(page, New Rectangle(x, Math.Max(0, area.Top - 24), width, 20)))
                    x += width + 2
                Next
            Next
            Return headers
        End Function

        ' A click on a tab header shows that page.
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each header As KeyValuePair(Of LayoutGroup, Rectangle) In TabHeaders()
                If header.Value.Contains(e.Location) Then header.Key.TabParent.SelectedTabPage = header.Key
            Next
            Invalidate()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Localization
    Public Enum LayoutStringId
        MenuItemRename
    End Enum

    ' The captions of the layout's own menu items.
    Public Class LayoutLocalizer
        Public Shared ReadOnly Property Active As New LayoutLocalizer

        Public Function GetLocalizedString(ByVal id As LayoutStringId) As String
            Return "Rename"
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Helpers
    Public Class FlatItemsList
        ' The item and every item nested in it.
        Public Function GetItemsList(ByVal item As BaseLayoutItem) As List(Of BaseLayoutItem)
            Return LayoutControl.AllItems(item).ToList()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Customization
    ' The window in which a user rearranges a layout: its parts are there for a form derived from it to set up.
    Public Class CustomizationForm
        Inherits XtraForm

        Protected layoutControl1 As New LayoutControl With {.Dock = DockStyle.Fill}
        Protected layoutControlGroup1 As New LayoutControlGroup
        Protected tabbedControlGroup1 As New TabbedControlGroup
        Protected layoutTreeViewGroup As New LayoutControlGroup
        Protected hiddenItemsGroup As New LayoutControlGroup
        Protected buttonsPanelItem As New LayoutControlItem
        Protected layoutTreeViewItem As New LayoutControlItem
        Protected hiddenItemsListItem As New LayoutControlItem
        Protected propertyGridItem As New LayoutControlItem
        Protected splitterItem1 As New SplitterItem
        Protected buttonsPanel1 As New FlowLayoutPanel
        Protected layoutTreeView1 As New LayoutTreeView
        Protected hiddenItemsList1 As New HiddenItemsList
        Protected customizationPropertyGrid1 As New PropertyGrid

        Public Sub New()
            layoutControl1.Root = layoutControlGroup1
            layoutControl1.Controls.AddRange(New Control() {buttonsPanel1, layoutTreeView1, hiddenItemsList1, customizationPropertyGrid1})
            Controls.Add(layoutControl1)
        End Sub
    End Class

    Public Class LayoutTreeView
        Inherits TreeView

        Public Property ShowHiddenItemsInTreeView As Boolean
    End Class

    Public Class HiddenItemsList
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
