' Stand-in for DevExpress.XtraBars: bar items are plain components that hold what the designer sets (caption, images,
' visibility, links) and raise ItemClick when they are clicked; a BarManager's bars are shown as Windows Forms ToolStrips
' whose buttons click the items. Look-and-feel and customization settings are plain properties.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraBars
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionGlyph
        CaptionInMenu
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum

    Public Enum MenuDrawMode
        [Default]
        SmallImagesText
        LargeImagesText
        LargeImagesTextDescription
        LargeImagesTextInMenu
    End Enum

    Public Enum BarMenuMerge
        Add
        MergeItems
        Remove
        Replace
    End Enum

    <Flags()>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub

        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class ItemCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemCancelEventHandler(ByVal sender As Object, ByVal e As ItemCancelEventArgs)

    Public Class BarItemLink
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property Caption As String
        Public Property KeyTip As String
    End Class

    Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)
        Public Event Changed As EventHandler

        Public Overloads Function Add(ByVal item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item) With {.BeginGroup = beginGroup}
            Add(link)
            Return link
        End Function

        Public Sub AddRange(ByVal items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItemLink)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ' An item's appearance in its states (plain settings).
    Public Class StateAppearances
        Public ReadOnly Property Normal As New AppearanceObject()
        Public ReadOnly Property Hovered As New AppearanceObject()
        Public ReadOnly Property Pressed As New AppearanceObject()
    End Class

    ' What the designer writes to hold an item's place on a bar or menu.
    Public Class LinkPersistInfo
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        ''' <summary>
        ''' Only item and beginGroup are kept in this stub. The caption, visibility, width, image,
        ''' paint style and key tips are dropped, while DevExpress sets them on the link.
        ''' </summary>
        Public Sub New(ByVal paintStyle As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String, ByVal beginGroup As Boolean, ByVal visible As Boolean, ByVal allowChange As Boolean, ByVal width As Integer, ByVal imageIndex As Integer, ByVal userPaintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        ''' <summary>
        ''' The visible argument is dropped in this stub, so the link stays visible; DevExpress
        ''' hides the link when it is False.
        ''' </summary>
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal visible As Boolean, ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal userPaintStyle As BarItemPaintStyle)
            Me.Item = item
        End Sub

        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String, ByVal beginGroup As Boolean, ByVal visible As Boolean, ByVal allowChange As Boolean, ByVal width As Integer, ByVal glyph As Image, ByVal userPaintStyle As BarItemPaintStyle, ByVal keyTip As String, ByVal dropDownKeyTip As String)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    <Flags()>
    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        PaintStyle = 2
        Width = 4
        KeyTip = 8
    End Enum

    Public Class BarItem
        Inherits Component

        Private _visibility As BarItemVisibility
        Private _enabled As Boolean = True
        Private _caption As String = ""

        Public Property Name As String
        Public Property Id As Integer
        Public Property Hint As String
        Public Property Description As String
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        Public Property GlyphDisabled As Image
        Public Property MergeType As BarMenuMerge
        Public Property MergeOrder As Integer
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property ImageOptions As New BarItemImageOptions()
        Public Property SuperTip As SuperToolTip
        ''' <summary>
        ''' ItemShortcut is only a stored setting in this stub: no key press clicks the item, unlike
        ''' DevExpress, where pressing the shortcut raises ItemClick.
        ''' </summary>
        Public Property ItemShortcut As BarShortcut
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public Property RibbonStyle As Ribbon.RibbonItemStyles
        Public Property Tag As Object
        Public Property Manager As BarManager
        Public Property CategoryGuid As Guid
        Public Property AllowRightClickInMenu As Boolean = True
        Public Property CloseSubMenuOnClick As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property ItemAppearance As New StateAppearances()

        Public Event ItemClick As ItemClickEventHandler
        ''' <summary>
        ''' ItemDoubleClick is never raised in this stub, unlike DevExpress, which raises it when
        ''' the item's link is double-clicked.
        ''' </summary>
        Public Event ItemDoubleClick As ItemClickEventHandler
        ' Raised when a shown property (caption, visibility, enabled) changes, so that what shows the item follows.
        Friend Event Changed As EventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(ByVal value As BarItemVisibility)
                _visibility = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend ReadOnly Property Shown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Overridable Sub PerformClick()
            OnClick(Nothing)
        End Sub

        Friend Overridable Sub OnClick(ByVal link As BarItemLink)
            If Not _enabled Then Return
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
            Manager?.OnItemClick(New ItemClickEventArgs(Me, link))
        End Sub

        Public Sub ResetSuperTip()
            SuperTip = Nothing
        End Sub
    End Class

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class BarShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub

        Public Sub New(ByVal key1 As Keys, ByVal key2 As Keys)
            Me.Key = key1 Or key2
        End Sub

        Public ReadOnly Property Key As Keys
    End Class

    Public Class BarBaseButtonItem
        Inherits BarItem
        Private _down As Boolean

        Public Property ButtonStyle As BarButtonStyle
        Public Event DownChanged As ItemClickEventHandler

        ' A check-style button toggles Down when clicked.
        Public Property Down As Boolean
            Get
                Return _down
            End Get
            Set(ByVal value As Boolean)
                If value = _down Then Return
                _down = value
                RaiseEvent DownChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Friend Overrides Sub OnClick(ByVal link As BarItemLink)
            If Enabled AndAlso (ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown) Then Down = Not Down
            MyBase.OnClick(link)
        End Sub
        Public Property GroupIndex As Integer
        Public Property AllowAllUp As Boolean
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As Object
        Public Property DropDownEnabled As Boolean = True
        Public Property LargeWidth As Integer
    End Class

    Public Class BarButtonItem
        Inherits BarBaseButtonItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal caption As String)
            Me.Manager = manager
            Me.Caption = caption
            manager?.Items.Add(Me)
        End Sub
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem
        Public Property CaptionAlignment As BarItemCaptionAlignment
        Public Property MinSize As Size
        Public Property LargeGlyphHot As Image
        Public Property LargeGlyphDisabled As Image
    End Class

    Public Enum BarItemCaptionAlignment
        Bottom
        Left
        Right
        Top
    End Enum

    Public Class ItemClickCheckedEventArgs
        Inherits EventArgs
    End Class

    Public Class BarCheckItem
        Inherits BarItem

        Private _checked As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        ''' <summary>
        ''' GroupIndex is only a stored setting in this stub: checking one item leaves the others
        ''' with the same index checked. In DevExpress, items sharing a nonzero GroupIndex act as a
        ''' radio group.
        ''' </summary>
        Public Property GroupIndex As Integer
        Public Property CheckBoxVisibility As Integer

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                If value = _checked Then Return
                _checked = value
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Friend Overrides Sub OnClick(ByVal link As BarItemLink)
            If Not Enabled Then Return
            Checked = Not Checked
            MyBase.OnClick(link)
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property AutoSize As BarStaticItemSize
        Public Property Width As Integer
        Public Property TextAlignment As StringAlignment
        Public Property LeftIndent As Integer
        Public Property RightIndent As Integer
        Public Property Border As Integer
    End Class

    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    ' An item holding links to other items (a drop-down menu).
    Public Class BarLinkContainerItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property MenuCaption As String

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        Public Sub AddItems(ByVal items As BarItem())
            ItemLinks.AddRange(items)
        End Sub

        ' The designer's links become the item's links.
        Public ReadOnly Property LinksPersistInfo As New LinksPersistCollection(ItemLinks)
    End Class

    Public Class BarSubItem
        Inherits BarLinkContainerItem
        Public Property MenuDrawMode As MenuDrawMode
        ''' <summary>
        ''' Popup is never raised in this stub, so the drop-down opens without it; DevExpress raises
        ''' it each time the submenu opens.
        ''' </summary>
        Public Event Popup As EventHandler
    End Class

    Public Class LinksPersistCollection
        Private ReadOnly _links As BarItemLinkCollection

        Public Sub New(ByVal links As BarItemLinkCollection)
            _links = links
        End Sub

        Public Sub AddRange(ByVal infos As LinkPersistInfo())
            For Each info In infos
                _links.Add(info.Item, info.BeginGroup)
            Next
        End Sub

        Public Sub Add(ByVal info As LinkPersistInfo)
            _links.Add(info.Item, info.BeginGroup)
        End Sub
    End Class

    Public Class BarButtonGroup
        Inherits BarLinkContainerItem
    End Class

    Public Class BarListItem
        Inherits BarItem
        ''' <summary>
        ''' Strings is never shown in this stub: a bar shows this item as a plain button, not as the
        ''' list of strings DevExpress shows.
        ''' </summary>
        Public ReadOnly Property Strings As New System.Collections.ArrayList
        Public Property DataIndex As Integer = -1
        Public Property ShowChecks As Boolean
        ''' <summary>
        ''' ListItemClick is never raised in this stub, unlike DevExpress, which raises it when a
        ''' string in the list is clicked.
        ''' </summary>
        Public Event ListItemClick As ListItemClickEventHandler
    End Class

    Public Class ListItemClickEventArgs
        Inherits EventArgs
        Public Property Index As Integer
    End Class

    Public Delegate Sub ListItemClickEventHandler(ByVal sender As Object, ByVal e As ListItemClickEventArgs)

    Public Class BarMdiChildrenListItem
        Inherits BarListItem
    End Class

    Public Class BarEditItem
        Inherits BarItem

        Private _editValue As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal edit As XtraEditors.Repository.RepositoryItem)
            Me.Manager = manager
            Me.Edit = edit
        End Sub

        Public Property Edit As XtraEditors.Repository.RepositoryItem
        Public Property Width As Integer = 100
        Public Property EditHeight As Integer
        Public Property EditWidth As Integer
        Public Property CanOpenEdit As Boolean = True
        Public Property CaptionAlignment As HorzAlignment
        Public Event EditValueChanged As EventHandler
        Public Event ShowingEditor As ItemCancelEventHandler

        ' The bar's editor is about to take the user's input: it gets the focus.
        Friend Sub OnShowingEditor(ByVal link As BarItemLink)
            RaiseEvent ShowingEditor(Me, New ItemCancelEventArgs(Me, link))
        End Sub

        Public Sub Refresh()
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
        Public Event ShownEditor As ItemClickEventHandler
        Public Event HiddenEditor As ItemClickEventHandler

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                OnChanged()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class BarItems
        Inherits Collection(Of BarItem)

        Private ReadOnly _manager As BarManager

        Public Sub New(ByVal manager As BarManager)
            _manager = manager
        End Sub

        Public Sub AddRange(ByVal items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
            If item.Manager Is Nothing Then item.Manager = _manager
            MyBase.InsertItem(index, item)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
    End Class
End Namespace
