' Stand-in for DevExpress.XtraEditors.TextEdit (and MemoEdit, ButtonEdit): a Windows Forms TextBox whose EditValue and
' Text are kept in step; a ButtonEdit shows its buttons inside the box and raises ButtonClick.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class TextEdit
        Inherits TextBox
        Implements IPropertiesOwner, BaseEdit

        Private _editValue As Object
        Private _settingValue As Boolean
        Private _properties As RepositoryItemTextEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateProperties()
            _properties.OwnerEdit = Me
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function

        ' A bar's editor takes its repository item as its own properties.
        Friend Sub UseProperties(ByVal item As RepositoryItemTextEdit)
            _properties = item
            item.OwnerEdit = Me
            PropertiesChanged()
        End Sub

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public Property SuperTip As SuperToolTip
        Public Property IsModified As Boolean
        Public Property MenuManager As Object

        ' The box the text is typed in (the editor itself here).
        Public ReadOnly Property MaskBox As TextBox
            Get
                Return Me
            End Get
        End Property

        Public Function DoValidate() As Boolean
            Dim e As New System.ComponentModel.CancelEventArgs
            OnValidating(e)
            If Not e.Cancel Then OnValidated(EventArgs.Empty)
            Return Not e.Cancel
        End Function

        Public Property ToolTip As String
            Get
                Return GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetToolTip(Me, value)
            End Set
        End Property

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
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                _settingValue = True
                Text = FormatEditValue(value)
                _settingValue = False
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overridable Function FormatEditValue(ByVal value As Object) As String
            ' The display format is used whether or not the editor has the focus, and no edit
            ' format is read, whereas DevExpress shows DisplayFormat only while the editor is
            ' unfocused and EditFormat while it is being edited.
            If Properties.DisplayFormat.FormatString <> "" Then Return Properties.DisplayFormat.GetDisplayText(value)
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        ' The EditValue that typed text stands for: a number under a numeric mask, else the text.
        Protected Overridable Function ParseEditText(ByVal text As String) As Object
            Dim number As Decimal
            If Properties.Mask.MaskType = Mask.MaskType.Numeric Then
                If Decimal.TryParse(text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, number) Then Return number
                Return Nothing
            End If
            Return text
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not _settingValue AndAlso Not CommitsOnLeave Then CommitText()
        End Sub

        ' An editor whose text is a value only once typed in full takes it as the focus leaves (or on Enter).
        Protected Overridable ReadOnly Property CommitsOnLeave As Boolean
            Get
                Return False
            End Get
        End Property

        ' The typed text becomes the EditValue.
        Protected Sub CommitText()
            _editValue = ParseEditText(Text)
            IsModified = True
            OnEditValueChanged(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If CommitsOnLeave AndAlso Text <> FormatEditValue(_editValue) Then CommitText()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If CommitsOnLeave AndAlso keyData = Keys.Enter AndAlso Text <> FormatEditValue(_editValue) Then CommitText()
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overridable Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
            Properties.RaiseEditValueChanged(Me, e)
        End Sub

        ' Text that the editor's style keeps from being typed is read-only.
        Protected Overridable Sub PropertiesChanged() Implements IPropertiesOwner.PropertiesChanged
            ' Either non-standard style only makes the box read-only here, so its text stays shown
            ' and a style set back to Standard leaves it read-only, whereas DevExpress's
            ' HideTextEditor shows no text box at all.
            If Properties.TextEditStyle <> TextEditStyles.Standard Then [ReadOnly] = True
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
            AcceptsReturn = True
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttons As New List(Of Button)

        Public Event ButtonClick As ButtonPressedEventHandler

        Public Property AllowHtmlTextInToolTip As DefaultBoolean

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ' Shows one small button inside the box, at its right, for each visible editor button.
        Protected Overrides Sub PropertiesChanged()
            MyBase.PropertiesChanged()
            ShowEditorButtons(Me, Properties.Buttons, _buttons, AddressOf PerformClick)
        End Sub

        Private Sub PerformClick(ByVal button As EditorButton)
            Dim args As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonClick(Me, args)
            Properties.RaiseButtonClick(Me, args)
        End Sub
    End Class
End Namespace
