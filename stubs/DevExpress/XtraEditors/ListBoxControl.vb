' Stand-in for DevExpress.XtraEditors list boxes: ListBoxControl and ImageListBoxControl are Windows Forms ListBoxes,
' CheckedListBoxControl a CheckedListBox whose Items are CheckedListBoxItems and whose CheckedItems are their values.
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

    ' Its Items are CheckedListBoxItems, whose CheckState follows the list and the list theirs; ItemCheck comes after the
    ' change.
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

        ' The checked items as the program reads them: the values of the checked CheckedListBoxItems, a bound list's rows.
        Public Shadows ReadOnly Property CheckedItems As List(Of Object)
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
                RemoveHandler item.CheckStateChanged, AddressOf ShowCheckState
                AddHandler item.CheckStateChanged, AddressOf ShowCheckState
            Next
            _filling = False
        End Sub

        Private Sub ShowCheckState(ByVal sender As Object, ByVal e As EventArgs)
            Dim index = MyBase.Items.IndexOf(sender)
            If _filling OrElse index < 0 Then Return
            _filling = True
            SetItemCheckState(index, CType(sender, CheckedListBoxItem).CheckState)
            _filling = False
        End Sub

        Protected Overrides Sub OnItemCheck(ByVal e As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(e)
            If _filling Then Return
            _filling = True : Items(e.Index).CheckState = e.NewValue : _filling = False
            RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs(e.Index, e.NewValue))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
