' Stand-in for DevExpress.XtraEditors list boxes: ListBoxControl and ImageListBoxControl are Windows Forms ListBoxes,
' CheckedListBoxControl a CheckedListBox whose Items are CheckedListBoxItems.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors
    Public Class ListBoxControl
        Inherits ListBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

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

        Public Overloads Function GetItemText(ByVal index As Integer) As String
            Return GetItemText(Items(index))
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

    ' Its Items are CheckedListBoxItems, whose CheckState follows the list; ItemCheck comes after the change.
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements System.ComponentModel.ISupportInitialize

        Private _filling As Boolean

        Public Shadows Event ItemCheck As Controls.ItemCheckEventHandler

        Public Sub New()
            CheckOnClick = True
            AddHandler Items.CollectionChanged, Sub(s, e) FillList()
        End Sub

        Public Shadows ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property StyleController As IStyleController
        Public Shadows Property BorderStyle As Controls.BorderStyles
        ' Multiple selection is kept as a plain property: the checks are the selection shown.
        Public Shadows Property SelectionMode As SelectionMode

        ' The values of the checked items: an item's Value, or a bound list's checked rows.
        Public Shadows ReadOnly Property CheckedItems As IList
            Get
                If Items.Count = 0 Then Return MyBase.CheckedItems.Cast(Of Object)().ToList()
                Return Items.Where(Function(i) i.CheckState = CheckState.Checked).Select(Function(i) i.Value).ToList()
            End Get
        End Property

        Private Sub FillList()
            _filling = True
            MyBase.Items.Clear()
            For Each item As CheckedListBoxItem In Items
                MyBase.Items.Add(item, item.CheckState)
            Next
            _filling = False
        End Sub

        Protected Overrides Sub OnItemCheck(ByVal e As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(e)
            If _filling Then Return
            Items(e.Index).CheckState = e.NewValue
            RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs(e.Index, e.NewValue))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
