' Stand-in for DevExpress.XtraBars' BarManager and bars: the manager holds its items and bars; each bar is shown as a
' Windows Forms ToolStrip docked on the manager's form, one button per link, and a click on a button clicks the item.
' An edit item shows its caption and hosts an editor of its repository item, which keeps the item's EditValue.
' The editor taking the focus raises the item's ShowingEditor.
' PopupMenu shows its links as a ContextMenuStrip. Customization and look-and-feel settings are plain properties.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
            Items = New BarItems(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property Bars As New BarsCollection(Me)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Categories As New List(Of BarManagerCategory)
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property AllowItemAnimatedHighlighting As Boolean = True
        Public Property ShowFullMenus As Boolean
        Public Property Controller As BarAndDockingController
        Public Property DockManager As Docking.DockManager
        Public Property MdiMenuMergeStyle As Integer
        ''' <summary>
        ''' AutoSaveInRegistry and RegistryPath are only stored settings in this stub: no layout is
        ''' saved or restored. DevExpress keeps the bars' layout in the registry at that path.
        ''' </summary>
        Public Property AutoSaveInRegistry As Boolean
        Public Property RegistryPath As String

        Public Event ItemClick As ItemClickEventHandler

        Friend Sub OnItemClick(ByVal e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' Each bar is put on the form as a tool strip.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Form Is Nothing Then Return
            For Each bar In Bars
                bar.Show(Form)
            Next
        End Sub

        Public Sub ForceInitialize()
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
    End Class

    Public Class BarManagerCategory
        Public Sub New(ByVal name As String, ByVal guid As Guid)
            Me.Name = name
            Me.Guid = guid
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Guid As Guid
    End Class

    Public Class BarsCollection
        Inherits Collection(Of Bar)

        Private ReadOnly _manager As BarManager

        Public Sub New(ByVal manager As BarManager)
            _manager = manager
        End Sub

        Public Sub AddRange(ByVal bars As Bar())
            For Each b In bars
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Bar)
            item.Manager = _manager
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property DrawSizeGrip As Boolean
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property AllowDelete As Boolean
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property AllowLinkLighting As Boolean = True
        Public Property DefaultGlyphSize As Size
        Public Property DefaultLargeGlyphSize As Size
        Public Property MenuAnimationType As AnimationType
        Public Property SubmenuHasShadow As Boolean = True
    End Class

    Public Enum AnimationType
        None
    End Enum

    Public Class Bar
        Private _strip As ToolStrip

        Public Sub New()
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal name As String)
            Me.Manager = manager
            BarName = name
            Text = name
            manager?.Bars.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property BarName As String
        Public Property Text As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatLocation As Point
        Public Property Offset As Integer
        Public Property Size As Size
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        ''' <summary>
        ''' Visible is read only once, when the bar is first shown. Setting it later neither hides
        ''' nor shows the strip, unlike DevExpress, which does.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public Property StandaloneBarDockControl As Control
        Public ReadOnly Property OptionsBar As New BarOptions()
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property LinksPersistInfo As New LinksPersistCollection(ItemLinks)

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        Public Sub AddItems(ByVal items As BarItem())
            ItemLinks.AddRange(items)
        End Sub

        Friend Sub Show(ByVal form As Control)
            If _strip IsNot Nothing OrElse Not Visible Then Return
            ' Every dock style but Bottom puts the strip at the top, and DockRow, DockCol, Offset
            ' and FloatLocation are ignored. DevExpress docks left and right bars on those sides.
            _strip = If(DockStyle = BarDockStyle.Bottom, New StatusStrip(), New ToolStrip())
            _strip.Text = Text
            _strip.Dock = If(DockStyle = BarDockStyle.Bottom, System.Windows.Forms.DockStyle.Bottom, System.Windows.Forms.DockStyle.Top)
            BarLinks.Fill(_strip.Items, ItemLinks)
            form.Controls.Add(_strip)
        End Sub
    End Class

    ' Turns item links into tool strip items that click their item and follow its caption, visibility and state.
    Friend Module BarLinks
        Public Sub Fill(ByVal target As ToolStripItemCollection, ByVal links As IEnumerable(Of BarItemLink))
            For Each link In links
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(Create(link))
            Next
        End Sub

        Public Function Create(ByVal link As BarItemLink) As ToolStripItem
            Dim item = link.Item
            Dim container = TryCast(item, BarLinkContainerItem)
            Dim result As ToolStripItem
            Dim linkEdit As XtraEditors.Repository.RepositoryItemHyperLinkEdit = If(TypeOf item Is BarEditItem, TryCast(CType(item, BarEditItem).Edit, XtraEditors.Repository.RepositoryItemHyperLinkEdit), Nothing)
            Dim editor As Control = If(TypeOf item Is BarEditItem AndAlso linkEdit Is Nothing, CreateEditor(CType(item, BarEditItem)), Nothing)
            If linkEdit IsNot Nothing Then
                ' A link item is a link label: its caption (or value), and a click opens the link.
                result = New ToolStripLabel(If(linkEdit.Caption <> "", linkEdit.Caption, Convert.ToString(CType(item, BarEditItem).EditValue))) With {.IsLink = True}
                AddHandler result.Click, Sub() linkEdit.OpenFromBar(result, CType(item, BarEditItem).EditValue)
            ElseIf editor IsNot Nothing Then
                result = EditorHost(CType(item, BarEditItem), editor)
                AddHandler editor.Enter, Sub() CType(item, BarEditItem).OnShowingEditor(link)
            ElseIf TypeOf item Is BarStaticItem Then
                result = New ToolStripLabel()
            ElseIf container IsNot Nothing Then
                Dim menu As New ToolStripDropDownButton()
                Fill(menu.DropDownItems, container.ItemLinks)
                AddHandler container.ItemLinks.Changed, Sub()
                                                            menu.DropDownItems.Clear()
                                                            Fill(menu.DropDownItems, container.ItemLinks)
                                                        End Sub
                result = menu
            Else
                result = New ToolStripButton()
                AddHandler result.Click, Sub()
                                             CommitFocusedEditor(result)
                                             item.OnClick(link)
                                         End Sub
            End If
            Dim update = Sub()
                             If linkEdit IsNot Nothing Then
                                 result.Visible = item.Shown AndAlso link.Visible
                                 Return
                             ElseIf editor IsNot Nothing Then
                                 CType(editor, XtraEditors.BaseEdit).EditValue = CType(item, BarEditItem).EditValue
                                 result.Visible = item.Shown AndAlso link.Visible
                                 result.Enabled = item.Enabled
                                 Return
                             End If
                             result.Text = If(link.Caption, item.Caption)
                             ' ImageIndex and LargeImageIndex with the manager's Images are not
                             ' used, so an item whose image comes only from an index shows none;
                             ' DevExpress takes that image from the image list.
                             result.Image = If(item.Glyph, item.ImageOptions.Image)
                             result.Visible = item.Shown AndAlso link.Visible
                             result.Enabled = item.Enabled
                             If TypeOf result Is ToolStripButton AndAlso TypeOf item Is BarCheckItem Then CType(result, ToolStripButton).Checked = CType(item, BarCheckItem).Checked
                         End Sub
            update()
            ' The link's tip, as the default tool tip controller's BeforeShow handlers give it.
            AddHandler result.MouseEnter, Sub()
                                              Dim tip As New Utils.ToolTipControllerShowEventArgs With {.SelectedObject = link, .ToolTip = item.Hint}
                                              Utils.ToolTipController.DefaultController.OnBeforeShow(tip)
                                              result.ToolTipText = tip.ToolTip
                                          End Sub
            AddHandler item.Changed, Sub() update()
            If TypeOf item Is BarCheckItem Then AddHandler CType(item, BarCheckItem).CheckedChanged, Sub() update()
            Return result
        End Function

        ' A click on a bar takes no focus, so the editor being typed in keeps it and is not validated. Windows
        ' Forms' EndCurrentEdit then takes that editor's value into its data source, Mono's does not: the click
        ' hands a value that differs from the data source's to the editor's bindings first.
        Private Sub CommitFocusedEditor(ByVal button As ToolStripItem)
            Dim focused As Control = XtraEditors.XtraForm.FocusedControl(If(button.Owner?.FindForm(), Form.ActiveForm))
            If focused Is Nothing Then Return
            For Each b As Binding In focused.DataBindings
                If b.BindingManagerBase Is Nothing OrElse b.BindingManagerBase.Count = 0 Then Continue For
                Dim field = b.BindingManagerBase.GetItemProperties().Find(b.BindingMemberInfo.BindingField, True)
                Dim shown = TypeDescriptor.GetProperties(focused).Find(b.PropertyName, True)
                If field IsNot Nothing AndAlso shown IsNot Nothing AndAlso Not Object.Equals(field.GetValue(b.BindingManagerBase.Current), shown.GetValue(focused)) Then b.WriteValue()
            Next
        End Sub

        ' The editor of an edit item's repository item, with the repository item as its properties.
        Private Function CreateEditor(ByVal item As BarEditItem) As Control
            Dim edit = item.Edit
            If TypeOf edit Is XtraEditors.Repository.RepositoryItemLookUpEditBase OrElse TypeOf edit Is XtraEditors.Repository.RepositoryItemComboBox Then
                Dim popup As XtraEditors.PopupBaseEdit = If(TypeOf edit Is XtraEditors.Repository.RepositoryItemGridLookUpEdit, New XtraEditors.GridLookUpEdit(),
                    If(TypeOf edit Is XtraEditors.Repository.RepositoryItemComboBox, CType(New XtraEditors.ComboBoxEdit(), XtraEditors.PopupBaseEdit), New XtraEditors.LookUpEdit()))
                popup.UseProperties(edit)
                AddHandler popup.EditValueChanged, Sub() item.EditValue = popup.EditValue
                Return popup
            ElseIf TypeOf edit Is XtraEditors.Repository.RepositoryItemTextEdit Then
                Dim text As XtraEditors.TextEdit = If(edit.GetType() Is GetType(XtraEditors.Repository.RepositoryItemButtonEdit), New XtraEditors.ButtonEdit(), New XtraEditors.TextEdit())
                text.UseProperties(CType(edit, XtraEditors.Repository.RepositoryItemTextEdit))
                AddHandler text.EditValueChanged, Sub() item.EditValue = text.EditValue
                Return text
            End If
            Return Nothing
        End Function

        ' The item's caption, then its editor, as one tool strip item.
        Private Function EditorHost(ByVal item As BarEditItem, ByVal editor As Control) As ToolStripItem
            Dim panel As New Panel With {.Height = Math.Max(editor.Height, item.EditHeight) + 2, .BackColor = Color.Transparent}
            ' The editor keeps the editors' font, not the tool strip's (11pt under Mono), and a button editor's buttons stand
            ' beside its text, each its own width, with the text in the rest (Mono's text box draws under its child controls).
            editor.Font = Control.DefaultFont
            editor.Dock = DockStyle.Fill
            panel.Controls.Add(editor)
            For Each b As Button In editor.Controls.OfType(Of Button)().ToArray()
                panel.Controls.Add(b)
            Next
            If item.Caption <> "" Then panel.Controls.Add(New Label With {.Text = item.Caption, .AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft})
            panel.Width = If(item.EditWidth > 0, item.EditWidth, item.Width) + If(item.Caption = "", 0, TextRenderer.MeasureText(item.Caption, panel.Font).Width + 6)
            panel.MinimumSize = panel.Size
            Dim host As New ToolStripControlHost(panel) With {.AutoSize = False, .Size = panel.Size}
            ' Mono's host disposes its control even from the finalizer thread, which fails: the panel goes with the strip.
            GC.SuppressFinalize(host)
            Return host
        End Function
    End Module

    Public Class BarDockControl
        Inherits Control
        Public Property Manager As BarManager
    End Class

    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub New(ByVal manager As BarManager)
            Me.Manager = manager
        End Sub

        Public Property Manager As BarManager
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property Name As String
        Public Property MenuCaption As String
        Public Property ShowCaption As Boolean
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property LinksPersistInfo As New LinksPersistCollection(ItemLinks)
        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        Public Sub AddItems(ByVal items As BarItem())
            ItemLinks.AddRange(items)
        End Sub

        Friend Sub OnPopup()
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub

        Public Sub ShowPopup(ByVal position As Point)
            Dim menu As New ContextMenuStrip()
            BarLinks.Fill(menu.Items, ItemLinks)
            RaiseEvent Popup(Me, EventArgs.Empty)
            AddHandler menu.Closed, Sub() RaiseEvent CloseUp(Me, EventArgs.Empty)
            menu.Show(position)
        End Sub

        ''' <summary>
        ''' HidePopup does nothing in this stub, so an open menu stays until the user closes it;
        ''' DevExpress closes it.
        ''' </summary>
        Public Sub HidePopup()
        End Sub
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Shared ReadOnly Property [Default] As New BarAndDockingController()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property PropertiesBar As New BarOptions()
        Public ReadOnly Property AppearancesRibbon As New Object()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Controls
    ' The bars' animations (a plain setting: nothing is animated here).
    Public Class Animator
        Public Shared Property AllowFadeAnimation As Boolean = True
    End Class
End Namespace
