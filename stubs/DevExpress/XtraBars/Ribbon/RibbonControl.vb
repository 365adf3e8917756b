' Stand-in for DevExpress.XtraBars.Ribbon: a RibbonForm is an XtraForm (a Windows Forms Form); a RibbonControl is a
' Windows Forms Control docked at the top that shows its pages as tabs and each page's groups as rows of tool strip
' buttons, one per item link, which click their items (ItemClick). Above the tabs a strip holds the application
' menu's button, the quick-access toolbar's links and, at its right, the page header's links. The status bar shows
' its links the same way.
' Animation, skin and style settings are plain properties.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Ribbon
    <Flags()>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        Office2013
        MacOffice
        TabletOffice
        OfficeUniversal
    End Enum

    Public Enum RibbonMdiMergeStyle
        [Default]
        Always
        Never
        OnlyWhenMaximized
    End Enum

    Public Enum RibbonQuickAccessToolbarLocation
        [Default]
        Above
        Below
        Hidden
    End Enum

    Public Enum RibbonControlColorScheme
        [Default]
        Yellow
        Blue
        Green
        Orange
        Purple
        DarkBlue
        LightBlue
    End Enum

    Public Class GalleryAppearances
        Public ReadOnly Property ItemCaption As New Utils.AppearanceObject()
        Public ReadOnly Property ItemDescription As New Utils.AppearanceObject()
        Public ReadOnly Property ItemCaptionAppearance As New StateAppearances()
        Public ReadOnly Property ItemDescriptionAppearance As New StateAppearances()
    End Class

    Public Class RibbonForm
        Inherits XtraEditors.XtraForm

        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
        Public Property RibbonVisibility As Integer
        Public Property AllowFormGlass As Utils.DefaultBoolean
    End Class

    Public Class RibbonPageGroup
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Property Name As String
        Public Property Text As String
        Public Property Visible As Boolean = True
        Public Property ShowCaptionButton As Boolean = True
        Public Property AllowTextClipping As Boolean = True
        Public Property Glyph As Image
        Public Property KeyTip As String
        Public Property ImageIndex As Integer = -1
        Public Property Tag As Object
        Public Property MergeOrder As Integer
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Event CaptionButtonClick As EventHandler

        Public Function Clone() As Object
            Dim copy As New RibbonPageGroup(Text) With {.Name = Name, .Visible = Visible, .Glyph = Glyph}
            For Each link In ItemLinks
                copy.ItemLinks.Add(link.Item, link.BeginGroup)
            Next
            Return copy
        End Function
    End Class

    Public Class RibbonPageGroupCollection
        Inherits Collection(Of RibbonPageGroup)

        Public Sub AddRange(ByVal groups As RibbonPageGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal text As String) As RibbonPageGroup
            Get
                Return Me.FirstOrDefault(Function(g) g.Text = text)
            End Get
        End Property
    End Class

    Public Class RibbonPage
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Property Name As String
        Public Property Text As String
        Public Property Visible As Boolean = True
        Public Property Image As Image
        Public Property KeyTip As String
        Public Property Tag As Object
        Public ReadOnly Property Groups As New RibbonPageGroupCollection()
        Public Property Category As RibbonPageCategory
        Public Property MergeOrder As Integer
    End Class

    Public Class RibbonPageCollection
        Inherits Collection(Of RibbonPage)

        Public Sub AddRange(ByVal pages As RibbonPage())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal text As String) As RibbonPage
            Get
                Return Me.FirstOrDefault(Function(p) p.Text = text)
            End Get
        End Property

        Public Function GetPageByText(ByVal text As String) As RibbonPage
            Return Item(text)
        End Function
    End Class

    Public Class RibbonPageCategory
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String, ByVal color As Color)
            Me.Text = text
            Me.Color = color
        End Sub

        Public Property Name As String
        Public Property Text As String
        Public Property Color As Color
        Public Property Visible As Boolean = True
        Public Property MergeOrder As Integer
        Public ReadOnly Property Pages As New RibbonPageCollection()

        Public Function GetPageByText(ByVal text As String) As RibbonPage
            Return Pages.GetPageByText(text)
        End Function

        Public Function GetVisiblePages() As List(Of RibbonPage)
            Return Pages.Where(Function(p) p.Visible).ToList()
        End Function
    End Class

    Public Class RibbonPageCategoryCollection
        Inherits Collection(Of RibbonPageCategory)

        Public Sub AddRange(ByVal categories As RibbonPageCategory())
            For Each c In categories
                Add(c)
            Next
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill}
        Private _selectedPage As RibbonPage

        Public Sub New()
            Manager = New BarManager()
            Dock = DockStyle.Top
            Height = 110
            Controls.Add(_tabs)
            Controls.Add(_header)
            AddHandler _tabs.SelectedIndexChanged, Sub() RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property Manager As BarManager
        Public ReadOnly Property Items As BarItems
            Get
                Return Manager.Items
            End Get
        End Property
        Public ReadOnly Property Pages As New RibbonPageCollection()
        Public ReadOnly Property Categories As New List(Of BarManagerCategory)
        Public ReadOnly Property PageCategories As New RibbonPageCategoryCollection()
        ' The ribbon's own pages and those of its page categories, together.
        Public ReadOnly Property TotalPageCategory As RibbonPageCategory
            Get
                Dim total As New RibbonPageCategory()
                For Each page In Pages.Concat(PageCategories.SelectMany(Function(c) c.Pages))
                    total.Pages.Add(page)
                Next
                Return total
            End Get
        End Property
        Public ReadOnly Property PageHeaderItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar()
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem()
        Public Property ApplicationButtonDropDownControl As Object
        Public Property ApplicationButtonText As String
        Public Property ApplicationCaption As String
        Public Property ApplicationDocumentCaption As String
        Public Property ApplicationIcon As Bitmap
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property RibbonStyle As RibbonControlStyle
        Public Property MdiMergeStyle As RibbonMdiMergeStyle
        Public Property StatusBar As RibbonStatusBar
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ShowExpandCollapseButton As Utils.DefaultBoolean
        Public Property ShowCategoryInCaption As Boolean = True
        Public Property ShowPageHeadersMode As Integer
        Public Property ShowApplicationButton As Utils.DefaultBoolean
        Public Property AutoSizeItems As Boolean
        Public Property TransparentEditors As Boolean
        Public Property Controller As BarAndDockingController
        Public Property PageAnimationLength As Integer
        Public Property ItemAnimationLength As Integer
        Public Property GroupAnimationLength As Integer
        Public Property GalleryAnimationLength As Integer
        Public Property ApplicationButtonAnimationLength As Integer
        ''' <summary>
        ''' A plain property in this stub: setting it does not collapse the page area. In DevExpress
        ''' a minimized ribbon shows only its tab headers.
        ''' </summary>
        Public Property Minimized As Boolean

        Public Event SelectedPageChanged As EventHandler
        Public Event ItemClick As ItemClickEventHandler

        Public Property SelectedPage As RibbonPage
            Get
                Dim index = _tabs.SelectedIndex
                ' The tabs are the shown pages of the ribbon and of its page categories (the main window's System, Help).
                Dim shown = Pages.Concat(PageCategories.SelectMany(Function(c) c.Pages)).Where(Function(p) p.Visible).ToList()
                Return If(index >= 0 AndAlso index < shown.Count, shown(index), _selectedPage)
            End Get
            Set(ByVal value As RibbonPage)
                _selectedPage = value
                ' Pages shown or hidden since the tabs were made get their tabs first.
                Dim shownPages = Pages.Concat(PageCategories.SelectMany(Function(c) c.Pages)).Where(Function(p) p.Visible).Select(Function(p) p.Text)
                If Not shownPages.SequenceEqual(_tabs.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text)) Then ShowPages()
                Dim index = Pages.Where(Function(p) p.Visible).ToList().IndexOf(value)
                If index >= 0 AndAlso index < _tabs.TabCount Then _tabs.SelectedIndex = index
            End Set
        End Property

        ' The ribbon keeps the top of its form: a control the form adds after it (a view filling the rest) is
        ' docked below it, not under it.
        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then AddHandler Parent.ControlAdded, Sub(s, a) If a.Control IsNot Me AndAlso a.Control.Parent Is Parent Then SendToBack()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            AddHandler Manager.ItemClick, Sub(s, e) RaiseEvent ItemClick(Me, e)
            ' Pages and header are built once here from the collections as they stand. Pages added
            ' afterwards show only after ShowPages runs again, or after SelectedPage is set while
            ' the shown pages differ from the tabs. ShowHeader never rebuilds a header that
            ' already has controls. DevExpress instead follows later changes to pages, groups and
            ' links.
            ShowPages()
            ShowHeader()
        End Sub

        Private ReadOnly _header As New Panel With {.Dock = DockStyle.Top, .Height = 32, .Visible = False}

        ' The application menu (a drop-down of its links) and the quick-access toolbar at the left, the page header's
        ' links at the right.
        Private Sub ShowHeader()
            If _header.Controls.Count > 0 Then Return
            Dim left As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
            Dim right As New ToolStrip With {.Dock = DockStyle.Right, .LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow, .GripStyle = ToolStripGripStyle.Hidden, .AutoSize = False}
            ' Only a PopupMenu, such as ApplicationMenu, gives an application button here; any
            ' other drop-down control leaves the button out. In DevExpress a backstage view can
            ' also serve as this drop-down.
            Dim menu = TryCast(ApplicationButtonDropDownControl, PopupMenu)
            If menu IsNot Nothing Then
                Dim button As New ToolStripDropDownButton(If(String.IsNullOrEmpty(ApplicationButtonText), "Menu", ApplicationButtonText))
                BarLinks.Fill(button.DropDownItems, menu.ItemLinks)
                AddHandler button.DropDownOpening, Sub() menu.OnPopup()
                left.Items.Add(button)
            End If
            ' The quick-access toolbar's links are added whatever ToolbarLocation says. DevExpress
            ' hides the toolbar for Hidden and can place it below the ribbon.
            BarLinks.Fill(left.Items, Toolbar.ItemLinks)
            BarLinks.Fill(right.Items, PageHeaderItemLinks)
            right.Width = right.Items.Cast(Of ToolStripItem)().Sum(Function(i) i.GetPreferredSize(Size.Empty).Width + i.Margin.Horizontal) + right.Padding.Horizontal + 16
            _header.Controls.Add(left)
            _header.Controls.Add(right)
            _header.Visible = left.Items.Count + right.Items.Count > 0
        End Sub

        ' One tab per visible page; each group is a labelled tool strip of its links, in rows (Mono draws the items
        ' of a strip's overflow over its first ones).
        Public Sub ShowPages()
            _tabs.TabPages.Clear()
            For Each page In Pages.Concat(PageCategories.SelectMany(Function(c) c.Pages))
                If Not page.Visible Then Continue For
                Dim tab As New TabPage(page.Text)
                Dim strip As New ToolStrip() With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .LayoutStyle = ToolStripLayoutStyle.Flow}
                For Each group In page.Groups
                    If Not group.Visible Then Continue For
                    If strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator())
                    strip.Items.Add(New ToolStripLabel(group.Text) With {.ForeColor = SystemColors.GrayText})
                    BarLinks.Fill(strip.Items, group.ItemLinks)
                Next
                tab.Controls.Add(strip)
                _tabs.TabPages.Add(tab)
            Next
        End Sub

        Public Sub ForceInitialize()
        End Sub

        ''' <summary>
        ''' Always the ribbon's own pages in this stub, because MergeRibbon and UnMergeRibbon do
        ''' nothing. In DevExpress the pages of a merged child ribbon are included.
        ''' </summary>
        Public ReadOnly Property MergedPages As RibbonPageCollection
            Get
                Return Pages
            End Get
        End Property

        Public Function GetGroupByName(ByVal name As String) As RibbonPageGroup
            Return Pages.Concat(PageCategories.SelectMany(Function(c) c.Pages)).SelectMany(Function(p) p.Groups).FirstOrDefault(Function(g) g.Name = name)
        End Function

        ''' <summary>
        ''' Empty in this stub. DevExpress merges the given child ribbon's pages and items into this
        ''' one.
        ''' </summary>
        Public Sub MergeRibbon(ByVal ribbon As RibbonControl)
        End Sub

        Public Sub UnMergeRibbon()
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits Control

        Private ReadOnly _strip As New StatusStrip With {.Dock = DockStyle.Fill, .SizingGrip = False, .ShowItemToolTips = True}

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = 24
            Controls.Add(_strip)
            AddHandler ItemLinks.Changed, Sub()
                                              _strip.Items.Clear()
                                              BarLinks.Fill(_strip.Items, ItemLinks)
                                          End Sub
        End Sub

        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
    End Class

    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property RightPaneControlContainer As Control
        Public Property ShowRightPane As Boolean
        Public Property BottomPaneControlContainer As Control
        Public Property ShowBottomPane As Boolean
    End Class

    Public Class BackstageViewClientControl
        Inherits Panel
    End Class

    Public Class GalleryItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal image As Image, ByVal caption As String, ByVal description As String)
            Me.Image = image
            Me.Caption = caption
            Me.Description = description
        End Sub

        Public Property Image As Image
        Public Property Caption As String
        Public Property Description As String
        Public Property Tag As Object
        Public Property Checked As Boolean
        Public Property Hint As String
        Public Property HoverImage As Image
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Public ReadOnly Property Items As New GalleryItemCollection()
    End Class

    Public Class GalleryItemCollection
        Inherits Collection(Of GalleryItem)

        Public Sub AddRange(ByVal items As GalleryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class GalleryItemGroupCollection
        Inherits Collection(Of GalleryItemGroup)

        Public Sub AddRange(ByVal groups As GalleryItemGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
    End Class

    Public Class InDropDownGallery
        Public ReadOnly Property Groups As New GalleryItemGroupCollection()
        Public Property ColumnCount As Integer
        Public Property RowCount As Integer
        Public Property ImageSize As Size
        Public Property ShowItemText As Boolean
        Public Property FixedImageSize As Boolean
        Public Property AllowFilter As Boolean
        Public Property ShowGroupCaption As Boolean = True
        Public Property ItemImageLayout As Integer
        Public Property ItemImageLocation As Integer
        Public Property ItemImagePadding As Skins.SkinPaddingEdges
        Public Property ItemTextPadding As Skins.SkinPaddingEdges
        Public ReadOnly Property Appearance As New GalleryAppearances()
        Public Property ShowScrollBar As Gallery.ShowScrollBar
        Public Property ItemCheckMode As Gallery.ItemCheckMode
    End Class

    Public Class GalleryDropDown
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Gallery As New InDropDownGallery()
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery
    Public Enum ShowScrollBar
        Auto
        Show
        Hide
    End Enum

    Public Enum ItemCheckMode
        None
        SingleCheck
        SingleRadio
        Multiple
    End Enum
End Namespace
