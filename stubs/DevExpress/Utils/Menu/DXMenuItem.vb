' Stand-in for DevExpress.Utils.Menu: menu items the program builds for popup menus; a DXPopupMenu shows them as a
' Windows Forms ContextMenuStrip.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils.Menu
    Public Class DXMenuItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal caption As String, ByVal click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub

        Public Sub New(ByVal caption As String, ByVal click As EventHandler, ByVal image As Image)
            Me.New(caption, click)
            Me.Image = image
        End Sub

        Public Event Click As EventHandler

        Public Property Caption As String = ""
        Public Property Image As Image
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Tag As Object
        Public Property Shortcut As Shortcut

        Protected Overridable Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ' The Windows Forms menu item that shows this item.
        Friend Overridable Function ToMenuItem() As ToolStripItem
            ' Shortcut is not passed on, so no key is shown or bound for the item, unlike
            ' DevExpress menus.
            Dim item As New ToolStripMenuItem(Caption, Image) With {.Enabled = Enabled, .Visible = Visible, .Tag = Tag}
            AddHandler item.Click, Sub(s, e) OnClick()
            Return item
        End Function
    End Class

    Public Class DXMenuCheckItem
        Inherits DXMenuItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            MyBase.New(caption)
        End Sub

        Public Sub New(ByVal caption As String, ByVal isChecked As Boolean)
            MyBase.New(caption)
            Checked = isChecked
        End Sub

        Public Event CheckedChanged As EventHandler

        Public Property Checked As Boolean

        Friend Overrides Function ToMenuItem() As ToolStripItem
            Dim item As New ToolStripMenuItem(Caption, Image) With {.Enabled = Enabled, .Visible = Visible, .Checked = Checked, .CheckOnClick = True}
            AddHandler item.Click, Sub(s, e)
                                       Checked = item.Checked
                                       RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                                       OnClick()
                                   End Sub
            Return item
        End Function
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            MyBase.New(caption)
        End Sub

        Public ReadOnly Property Items As New Collection(Of DXMenuItem)

        Friend Overrides Function ToMenuItem() As ToolStripItem
            Dim item As New ToolStripMenuItem(Caption, Image) With {.Enabled = Enabled, .Visible = Visible}
            For Each child As DXMenuItem In Items
                ' A child's BeginGroup adds no separator inside a submenu; only ShowPopup's top
                ' level honours it, unlike DevExpress, where any item may begin a group.
                item.DropDownItems.Add(child.ToMenuItem())
            Next
            Return item
        End Function
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem

        Public Sub ShowPopup(ByVal control As Control, ByVal position As Point)
            Dim menu As New ContextMenuStrip
            For Each child As DXMenuItem In Items
                If child.BeginGroup AndAlso menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator)
                menu.Items.Add(child.ToMenuItem())
            Next
            menu.Show(control, position)
        End Sub
    End Class
End Namespace
