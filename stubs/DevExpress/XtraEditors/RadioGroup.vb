' Stand-in for DevExpress.XtraEditors.RadioGroup: a Windows Forms Panel holding one RadioButton per item; EditValue is the checked item's value.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class RadioGroup
        Inherits Panel
        Implements BaseEdit

        Private _editValue As Object
        Private ReadOnly _buttons As New List(Of RadioButton)

        Public Event EditValueChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler Properties.Items.CollectionChanged, Sub(s, e) CreateButtons()
        End Sub

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As New RepositoryItemRadioGroup
        Public Property StyleController As IStyleController
        Public Property MenuManager As Object

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                CheckButtons()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                For i As Integer = 0 To Properties.Items.Count - 1
                    If Object.Equals(Properties.Items(i).Value, _editValue) Then Return i
                Next
                Return -1
            End Get
            Set(ByVal value As Integer)
                EditValue = If(value < 0, Nothing, Properties.Items(value).Value)
            End Set
        End Property

        Private Sub CreateButtons()
            For Each b As RadioButton In _buttons
                Controls.Remove(b)
                b.Dispose()
            Next
            _buttons.Clear()
            For Each item As RadioGroupItem In Properties.Items
                Dim b As New RadioButton With {.Text = item.Description, .Tag = item, .Enabled = item.Enabled, .AutoSize = False}
                AddHandler b.CheckedChanged, AddressOf Button_CheckedChanged
                AddHandler b.KeyDown, Sub(sender, e) OnKeyDown(e)
                _buttons.Add(b)
                Controls.Add(b)
            Next
            ArrangeButtons()
            CheckButtons()
        End Sub

        ' The items stand side by side, or one under another when the group is tall enough for that.
        Private Sub ArrangeButtons()
            If _buttons.Count = 0 Then Return
            ' Properties.Columns is ignored in this stub: the items stack one under another only
            ' when each gets at least 20 pixels of height, and otherwise share the width in one
            ' row, whereas DevExpress lays the items out in the number of columns that property
            ' sets.
            Dim stacked As Boolean = ClientSize.Height >= _buttons.Count * 20
            For i As Integer = 0 To _buttons.Count - 1
                If stacked Then
                    _buttons(i).Bounds = New Rectangle(4, i * ClientSize.Height \ _buttons.Count, ClientSize.Width - 8, ClientSize.Height \ _buttons.Count)
                Else
                    _buttons(i).Bounds = New Rectangle(4 + i * (ClientSize.Width - 8) \ _buttons.Count, 0, (ClientSize.Width - 8) \ _buttons.Count, ClientSize.Height)
                End If
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ArrangeButtons()
        End Sub

        Private Sub CheckButtons()
            For Each b As RadioButton In _buttons
                b.Checked = Object.Equals(CType(b.Tag, RadioGroupItem).Value, _editValue)
            Next
        End Sub

        Private Sub Button_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim b As RadioButton = CType(sender, RadioButton)
            If b.Checked Then EditValue = CType(b.Tag, RadioGroupItem).Value
        End Sub
    End Class
End Namespace
