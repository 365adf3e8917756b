' Stand-in for DevExpress.XtraLayout: a LayoutControl is a Windows Forms Panel whose controls keep the places the designer gave them;
' its layout items hold their control and caption, and the panel paints each shown caption left of its control.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize, IStyleController

        Public Property Root As LayoutControlGroup
        Public Property AllowCustomizationMenu As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' The layout shows every control that one of its items holds.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each item As LayoutControlItem In ControlItems(Root)
                item.Control.Visible = True
            Next
        End Sub

        Private Shared Iterator Function ControlItems(ByVal group As LayoutControlGroup) As IEnumerable(Of LayoutControlItem)
            If group Is Nothing Then Return
            For Each item As BaseLayoutItem In group.Items
                If TypeOf item Is LayoutControlGroup Then
                    For Each inner As LayoutControlItem In ControlItems(CType(item, LayoutControlGroup))
                        Yield inner
                    Next
                ElseIf TypeOf item Is LayoutControlItem AndAlso CType(item, LayoutControlItem).Control IsNot Nothing Then
                    Yield CType(item, LayoutControlItem)
                End If
            Next
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As LayoutControlItem In ControlItems(Root)
                Dim c As Control = item.Control
                If item.TextVisible AndAlso c.Visible AndAlso c.Parent Is Me AndAlso item.Text <> "" Then
                    Dim width As Integer = Math.Max(item.TextSize.Width, 1)
                    Dim area As New Rectangle(c.Left - item.TextToControlDistance - width, c.Top, width, c.Height)
                    TextRenderer.DrawText(e.Graphics, item.Text, Font, area, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoClipping)
                End If
            Next
        End Sub
    End Class

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As Locations
        Public Property TextToControlDistance As Integer
        Public Property SizeConstraintsType As SizeConstraintsType

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Public Property Control As Control
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class OptionsItemText
        Public Property TextToControlDistance As Integer
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As New LayoutItemCollection
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public ReadOnly Property OptionsItemText As New OptionsItemText
    End Class

    Public Class LayoutItemCollection
        Inherits Collection(Of BaseLayoutItem)

        Public Sub AddRange(ByVal items As BaseLayoutItem())
            For Each item As BaseLayoutItem In items
                Add(item)
            Next
        End Sub
    End Class
End Namespace
