' Stand-in for DevExpress.XtraEditors list boxes: ListBoxControl and ImageListBoxControl are Windows Forms ListBoxes,
' CheckedListBoxControl a CheckedListBox whose Items are CheckedListBoxItems.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors
    Public Class ListBoxControl
        Inherits ListBox

        Public Property StyleController As IStyleController
        Public Property IncrementalSearch As Boolean

        Public Property SortOrder As SortOrder
            Get
                Return If(Sorted, SortOrder.Ascending, SortOrder.None)
            End Get
            Set(ByVal value As SortOrder)
                Sorted = value <> SortOrder.None
            End Set
        End Property

        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetItem(ByVal index As Integer) As Object
            Return Items(index)
        End Function

        ' The value of an item: its ValueMember field, or the item itself.
        Public Function GetItemValue(ByVal index As Integer) As Object
            Return FilterItemOnProperty(Items(index), ValueMember)
        End Function
    End Class

    Public Class ImageListBoxControl
        Inherits ListBoxControl

        Public Property ImageList As Object
    End Class

    Public Class CheckedListBoxControl
        Inherits CheckedListBox

        Public Sub New()
            CheckOnClick = True
        End Sub

        Public Property StyleController As IStyleController
    End Class
End Namespace
