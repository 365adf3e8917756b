' Stand-in for the DevExpress.XtraEditors drop-down editors (LookUpEdit, GridLookUpEdit, ComboBoxEdit, ImageComboBoxEdit,
' CheckedComboBoxEdit): Windows Forms ComboBoxes whose EditValue is the value of the chosen item.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' Each editor drops down a plain ComboBox list of item text. The DevExpress editors instead
    ''' open their own popup forms, with columns, grids or buttons.
    ''' </summary>
    Public MustInherit Class PopupBaseEdit
        Inherits ComboBox
        Implements IPropertiesOwner, BaseEdit, System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private _editValue As Object
        Private _updating As Boolean
        Private _properties As RepositoryItem

        Public Event EditValueChanged As EventHandler
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event QueryPopUp As System.ComponentModel.CancelEventHandler
        Public Event QueryCloseUp As System.ComponentModel.CancelEventHandler

        Private ReadOnly _buttons As New List(Of Button)

        Protected Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            _properties = CreateProperties()
            _properties.OwnerEdit = Me
            ' A binding gives an empty value as Nothing, as Windows Forms does (Mono's gives DBNull): its Format
            ' event marks the value it is about to give. Mono's Binding constructors drop formattingEnabled (the
            ' designers' True): set again, an error in a push or pull is reported to BindingComplete, not thrown.
            AddHandler DataBindings.CollectionChanged, Sub(s, e)
                                                           If e.Action <> System.ComponentModel.CollectionChangeAction.Add Then Return
                                                           AddHandler CType(e.Element, Binding).Format, Sub(b, f) _boundEmpty = CType(b, Binding).PropertyName = "EditValue" AndAlso (IsDBNull(f.Value) OrElse f.Value Is Nothing)
                                                           CType(e.Element, Binding).FormattingEnabled = True
                                                       End Sub
        End Sub

        Private _boundEmpty As Boolean

        Protected MustOverride Function CreateProperties() As RepositoryItem

        ' A bar's editor takes its repository item as its own properties.
        Friend Sub UseProperties(ByVal item As RepositoryItem)
            _properties = item
            item.OwnerEdit = Me
            PropertiesChanged()
        End Sub

        Protected ReadOnly Property BaseProperties As RepositoryItem
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController
        Public Property SuperTip As SuperToolTip
        ''' <summary>
        ''' Only OnSelectedIndexChanged sets this to True, so a chosen list item counts as a change
        ''' and typed text does not. DevExpress marks typed edits as modifications too.
        ''' </summary>
        Public Property IsModified As Boolean
        Public Property MenuManager As Object

        Public Function DoValidate() As Boolean
            Dim e As New System.ComponentModel.CancelEventArgs
            OnValidating(e)
            If Not e.Cancel Then OnValidated(EventArgs.Empty)
            Return Not e.Cancel
        End Function

        Public Sub CancelPopup()
            DroppedDown = False
        End Sub

        Public Property ErrorText As String
            Get
                Return GetErrorText(Me)
            End Get
            Set(ByVal value As String)
                SetErrorText(Me, value)
            End Set
        End Property

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If _boundEmpty AndAlso IsDBNull(value) Then value = Nothing
                _boundEmpty = False
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                ShowEditValue()
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        Private Sub PerformClick(ByVal button As EditorButton)
            Dim args As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonClick(Me, args)
            BaseProperties.RaiseButtonClick(Me, args)
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            Dim args As New System.ComponentModel.CancelEventArgs
            RaiseEvent QueryPopUp(Me, args)
            ' A cancelled QueryPopUp still lets the list open, and the list is closed on a later
            ' pass of the message loop. In DevExpress, cancelling keeps the popup from opening at
            ' all.
            If args.Cancel Then BeginInvoke(New MethodInvoker(Sub() DroppedDown = False)) Else MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnDropDownClosed(ByVal e As EventArgs)
            ' The Cancel a handler sets is ignored and the list always closes. In DevExpress,
            ' cancelling QueryCloseUp keeps the popup open.
            RaiseEvent QueryCloseUp(Me, New System.ComponentModel.CancelEventArgs)
            MyBase.OnDropDownClosed(e)
        End Sub

        ' Closing the list accepts its value: the editor's bindings take it.
        Public Sub ClosePopup()
            DroppedDown = False
            For Each b As Binding In DataBindings
                b.WriteValue()
            Next
        End Sub

        ' Selects the item that holds the EditValue (none when there is no such item).
        Protected Sub ShowEditValue()
            _updating = True
            Try
                SelectItemFor(_editValue)
            Finally
                _updating = False
            End Try
        End Sub

        Protected Overridable Sub SelectItemFor(ByVal value As Object)
            SelectedIndex = If(IsEmpty(value), -1, Items.IndexOf(value))
        End Sub

        Protected Overridable Function ValueOfSelection() As Object
            Return SelectedItem
        End Function

        ' Fills the list again from the Properties, keeping the EditValue.
        Protected Overridable Sub FillItems()
        End Sub

        Protected Sub PropertiesChanged() Implements IPropertiesOwner.PropertiesChanged
            ShowEditorButtons(Me, BaseProperties.Buttons, _buttons, AddressOf PerformClick)
            _updating = True
            Try
                FillItems()
            Finally
                _updating = False
            End Try
            ShowEditValue()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _updating OrElse SelectedIndex < 0 Then Return
            _editValue = ValueOfSelection()
            IsModified = True
            OnEditValueChanged(EventArgs.Empty)
        End Sub

        ' Typed text (in an editable box) is the EditValue.
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If _updating OrElse DropDownStyle = ComboBoxStyle.DropDownList OrElse SelectedIndex >= 0 Then Return
            _editValue = Text
            OnEditValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
            _properties.RaiseEditValueChanged(Me, e)
        End Sub
    End Class

    Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit()
        End Function

        Protected Overridable ReadOnly Property LookUpProperties As RepositoryItemLookUpEditBase
            Get
                Return CType(BaseProperties, RepositoryItemLookUpEditBase)
            End Get
        End Property

        Private _watched As System.ComponentModel.IBindingList

        ' The rows are copied into the list (not bound to it), so that choosing one does not move the data
        ' source's current row for other controls; the list is filled again when the rows change.
        Protected Overrides Sub FillItems()
            Dim rows As IList = LookUpProperties.ListItems()
            If _watched IsNot rows Then
                If _watched IsNot Nothing Then RemoveHandler _watched.ListChanged, AddressOf Rows_ListChanged
                _watched = TryCast(rows, System.ComponentModel.IBindingList)
                If _watched IsNot Nothing Then AddHandler _watched.ListChanged, AddressOf Rows_ListChanged
            End If
            Items.Clear()
            FormattingEnabled = True
            ' Each row shows only its DisplayMember field. The multi-column popup of the
            ' DevExpress lookup is not drawn.
            DisplayMember = LookUpProperties.DisplayMember
            For Each row As Object In rows
                Items.Add(row)
            Next
        End Sub

        ' A row shows its display field, found as the lookup finds it (a view's rows included).
        Protected Overrides Sub OnFormat(ByVal e As ListControlConvertEventArgs)
            MyBase.OnFormat(e)
            Dim display As Object = LookUpProperties.FieldValue(e.ListItem, LookUpProperties.DisplayMember)
            If display IsNot Nothing AndAlso display IsNot e.ListItem Then e.Value = display.ToString()
        End Sub

        Private Sub Rows_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            PropertiesChanged()
        End Sub

        Protected Overrides Sub SelectItemFor(ByVal value As Object)
            Dim row As Object = If(IsEmpty(value), Nothing, LookUpProperties.GetDataSourceRowByKeyValue(value))
            Dim index As Integer = -1
            If row IsNot Nothing Then
                For i As Integer = 0 To Items.Count - 1
                    If RepositoryItemLookUpEditBase.SameKey(LookUpProperties.FieldValue(Items(i), LookUpProperties.ValueMember), value) Then index = i : Exit For
                Next
            End If
            SelectedIndex = index
        End Sub

        Protected Overrides Function ValueOfSelection() As Object
            Return LookUpProperties.FieldValue(SelectedItem, LookUpProperties.ValueMember)
        End Function

        ' With no value chosen the text is the NullText.
        Public Overrides Property Text As String
            Get
                Return If(SelectedIndex < 0 AndAlso IsEmpty(EditValue) AndAlso BaseProperties IsNot Nothing, LookUpProperties.NullText, MyBase.Text)
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        ' A field of the chosen row.
        Public Function GetColumnValue(ByVal fieldName As String) As Object
            Dim row As Object = GetSelectedDataRow()
            Return If(row Is Nothing, Nothing, LookUpProperties.FieldValue(row, fieldName))
        End Function

        Public Function GetSelectedDataRow() As Object
            Return If(IsEmpty(EditValue), Nothing, LookUpProperties.GetDataSourceRowByKeyValue(EditValue))
        End Function
    End Class

    Public Class LookUpEdit
        Inherits LookUpEditBase

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return CType(BaseProperties, RepositoryItemLookUpEdit)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The drop-down is the same plain list as LookUpEdit's. It is not the grid view with columns,
    ''' sorting and filtering that DevExpress shows.
    ''' </summary>
    Public Class GridLookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return CType(BaseProperties, RepositoryItemGridLookUpEdit)
            End Get
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits PopupBaseEdit

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDown
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return CType(BaseProperties, RepositoryItemComboBox)
            End Get
        End Property

        Protected Overrides Sub FillItems()
            DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Items.Clear()
            For Each item As Object In Properties.Items
                Items.Add(item)
            Next
        End Sub

        Protected Overrides Sub SelectItemFor(ByVal value As Object)
            MyBase.SelectItemFor(value)
            If SelectedIndex < 0 AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then Text = If(IsEmpty(value), "", value.ToString())
        End Sub
    End Class

    ' A combo box edit whose items are image combo items; its list is picked from.
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemImageComboBox()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return CType(BaseProperties, RepositoryItemImageComboBox)
            End Get
        End Property

        ''' <summary>
        ''' Items go into the ComboBox with its default drawing, so only their text is listed. The
        ''' images that DevExpress draws beside them are not shown.
        ''' </summary>
        Protected Overrides Sub FillItems()
            Items.Clear()
            For Each item As ImageComboBoxItem In Properties.Items
                Items.Add(item)
            Next
        End Sub

        Protected Overrides Sub SelectItemFor(ByVal value As Object)
            SelectedIndex = If(IsEmpty(value), -1, Properties.Items.ToList().FindIndex(Function(i) Object.Equals(i.Value, value)))
        End Sub

        Protected Overrides Function ValueOfSelection() As Object
            Return CType(SelectedItem, ImageComboBoxItem).Value
        End Function
    End Class

    ' The list drops down as a checked list; the EditValue is the checked values joined with the separator.
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return CType(BaseProperties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Public Sub RefreshEditValue()
            ShowEditValue()
        End Sub

        ' The data source's rows become the items when they are first needed (its members are set after it).
        Protected Overrides Sub FillItems()
            If Properties.DataSource IsNot Nothing AndAlso Properties.Items.Count = 0 Then
                Dim source As New RepositoryItemLookUpEdit With {.DataSource = Properties.DataSource}
                For Each row As Object In source.ListItems()
                    Properties.Items.Add(New CheckedListBoxItem(source.FieldValue(row, Properties.ValueMember), Convert.ToString(source.FieldValue(row, Properties.DisplayMember))))
                Next
            End If
        End Sub

        ' Checks the items whose values the EditValue lists, and shows their names.
        Protected Overrides Sub SelectItemFor(ByVal value As Object)
            FillItems()
            Dim values As String() = If(IsEmpty(value), New String() {}, value.ToString().Split(Properties.SeparatorChar).Select(Function(v) v.Trim()).ToArray())
            For Each item As CheckedListBoxItem In Properties.Items
                item.CheckState = If(values.Contains(Convert.ToString(item.Value)), CheckState.Checked, CheckState.Unchecked)
            Next
            Items.Clear()
            Items.Add(String.Join(Properties.SeparatorChar & " ", Properties.Items.Where(Function(i) i.CheckState = CheckState.Checked).Select(Function(i) i.ToString())))
            SelectedIndex = 0
        End Sub

        ' The one item shown stands for the checked values.
        Protected Overrides Function ValueOfSelection() As Object
            Return Properties.GetCheckedItems()
        End Function

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            MyBase.OnDropDown(e)
            BeginInvoke(New MethodInvoker(AddressOf ShowCheckedList))
        End Sub

        Private Sub ShowCheckedList()
            DroppedDown = False
            FillItems()
            Dim list As New CheckedListBox With {.CheckOnClick = True, .Width = Width, .Height = Math.Min(200, 18 * Math.Max(1, Properties.Items.Count) + 4)}
            For Each item As CheckedListBoxItem In Properties.Items
                list.Items.Add(item, item.CheckState = CheckState.Checked)
            Next
            ' Each check writes the EditValue at once. The list sits in a bare ToolStripDropDown
            ' with no OK or Cancel buttons, whereas DevExpress's checked combo applies the checks
            ' when its popup closes and its Cancel button discards them.
            AddHandler list.ItemCheck, Sub(s, e)
                                           CType(list.Items(e.Index), CheckedListBoxItem).CheckState = e.NewValue
                                           EditValue = Properties.GetCheckedItems()
                                       End Sub
            Dim popup As New ToolStripDropDown With {.Padding = Padding.Empty}
            popup.Items.Add(New ToolStripControlHost(list) With {.Padding = Padding.Empty})
            popup.Show(Me, 0, Height)
        End Sub
    End Class
End Namespace
