' Stand-in for DevExpress.XtraEditors.Repository: an editor's Properties. The settings that change what the editor
' does (read-only, password character, lists, data source, limits) are passed on to the editor; the rest are plain.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository
    Public Enum ExportMode
        [Default]
        Value
        DisplayText
        Image
    End Enum

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean
        Private _disabledByReadOnly As Boolean
        Private _ownerEdit As Control

        ' The editor these properties belong to (Nothing for a repository item of a grid column).
        Protected Friend Property OwnerEdit As Control
            Get
                Return _ownerEdit
            End Get
            Set(ByVal value As Control)
                _ownerEdit = value
                AddHandler Buttons.CollectionChanged, Sub(s, e) OnChanged()
                AddHandler value.Click, Sub(s, e) RaiseEvent Click(s, e)
                AddHandler value.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(s, e)
                AddHandler value.Enter, Sub(s, e) RaiseEvent Enter(s, e)
            End Set
        End Property

        ' Tells the owning editor that a setting it shows has changed.
        Protected Sub OnChanged()
            If TypeOf OwnerEdit Is IPropertiesOwner Then CType(OwnerEdit, IPropertiesOwner).PropertiesChanged()
        End Sub

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event EditValueChanged As EventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Enter As EventHandler

        Friend Sub RaiseButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Friend Sub RaiseEditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        Friend Sub RaiseClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        Public Property Name As String = ""
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(ByVal value As Boolean)
                _readOnly = value
                If TypeOf OwnerEdit Is TextBoxBase Then
                    CType(OwnerEdit, TextBoxBase).ReadOnly = value
                ElseIf value AndAlso OwnerEdit IsNot Nothing AndAlso OwnerEdit.Enabled Then
                    OwnerEdit.Enabled = False
                    _disabledByReadOnly = True
                ElseIf Not value AndAlso _disabledByReadOnly Then
                    ' Only an editor that read-only switched off is switched back on: one the program disabled stays so.
                    OwnerEdit.Enabled = True
                    _disabledByReadOnly = False
                End If
            End Set
        End Property
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public ReadOnly Property Mask As New MaskProperties
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property NullText As String = ""
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Private _textEditStyle As TextEditStyles

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _textEditStyle
            End Get
            Set(ByVal value As TextEditStyles)
                _textEditStyle = value
                OnChanged()
            End Set
        End Property
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property ExportMode As ExportMode
        Public Property AllowFocused As Boolean = True
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property ContextMenuStrip As ContextMenuStrip
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property Enabled As Boolean
            Get
                Return OwnerEdit Is Nothing OrElse OwnerEdit.Enabled
            End Get
            Set(ByVal value As Boolean)
                If OwnerEdit IsNot Nothing Then OwnerEdit.Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' BeginUpdate does nothing in this stub, unlike DevExpress, which holds back change
        ''' notifications until the matching EndUpdate. Here each setting still reaches the editor
        ''' at once, and EndUpdate then tells the editor once more.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            OnChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' An editor that shows some of its Properties.
    Public Interface IPropertiesOwner
        Sub PropertiesChanged()
    End Interface

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _passwordChar As Char
        Private _maxLength As Integer

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(ByVal value As Char)
                _passwordChar = value
                If TypeOf OwnerEdit Is TextBox Then CType(OwnerEdit, TextBox).PasswordChar = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(ByVal value As Integer)
                _maxLength = value
                ' In this stub, a MaxLength of zero or less gives the text box its 32767-character
                ' default, whereas DevExpress treats 0 as no limit.
                If TypeOf OwnerEdit Is TextBox Then CType(OwnerEdit, TextBox).MaxLength = If(value <= 0, 32767, value)
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Property ButtonsStyle As BorderStyles
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property LinesCount As Integer
        Public Property HideSelection As Boolean = True
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemMemoEdit

        Public Property ShowIcon As Boolean = True
        Public Property PopupFormSize As Size
        Public Property PopupFormMinSize As Size
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit

        Public Property Caption As String = ""
        Public Property SingleClick As Boolean
        Public Property StartLinkOnClickingEmptySpace As Boolean = True

        Public Event OpenLink As OpenLinkEventHandler

        Friend Sub RaiseOpenLink(ByVal sender As Object, ByVal e As OpenLinkEventArgs)
            RaiseEvent OpenLink(sender, e)
        End Sub

        ' A click on the link a bar shows for this item: Click, then OpenLink, then the link opens unless handled.
        Friend Sub OpenFromBar(ByVal sender As Object, ByVal value As Object)
            RaiseClick(sender, EventArgs.Empty)
            Dim e As New OpenLinkEventArgs(value)
            RaiseEvent OpenLink(sender, e)
            If Not e.Handled AndAlso Not IsEmpty(e.EditValue) Then Process.Start(e.EditValue.ToString())
        End Sub
        Public Property Image As Image
        Public Property LinkColor As Color
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Property Caption As String
            Get
                Return If(OwnerEdit Is Nothing, "", OwnerEdit.Text)
            End Get
            Set(ByVal value As String)
                If OwnerEdit IsNot Nothing Then OwnerEdit.Text = value
            End Set
        End Property

        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property NullStyle As StyleIndeterminate
        Public Property CheckStyle As CheckStyles
        Public Property RadioGroupIndex As Integer = -1
        Public Property GlyphAlignment As HorzAlignment
        Public Property FullFocusRect As Boolean
        Public Property AutoWidth As Boolean
        Public Event CheckedChanged As EventHandler

        Friend Sub RaiseCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub

        Public Property DisplayValueChecked As String = ""
        Public Property DisplayValueUnchecked As String = ""
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property AllowAsyncSelection As Boolean
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property IsFloatValue As Boolean = True
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemSpinEdit

        Public Property Precision As Integer = 2
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Property NullDate As Object = DateTime.MinValue
        Public Property MinValue As DateTime = DateTime.MinValue
        Public Property MaxValue As DateTime = DateTime.MaxValue
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private _sizeMode As PictureSizeMode

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(ByVal value As PictureSizeMode)
                _sizeMode = value
                ' Only Clip and Stretch get their own picture box modes here; every other mode,
                ' Squeeze and the one-axis stretches included, is shown as Zoom, so a small
                ' picture is scaled up to fill the box, unlike DevExpress.
                If TypeOf OwnerEdit Is PictureBox Then CType(OwnerEdit, PictureBox).SizeMode = If(value = PictureSizeMode.Clip, PictureBoxSizeMode.Normal, If(value = PictureSizeMode.Stretch, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Zoom))
            End Set
        End Property

        Public Property ShowMenu As Boolean = True
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnChanged()
        End Sub

        Public ReadOnly Property Items As New ImageComboBoxItemCollection
        Public Property SmallImages As Object
        Public Property Sorted As Boolean
        Public Property DropDownRows As Integer = 7
        Public Property GlyphAlignment As HorzAlignment
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnChanged()
        End Sub

        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Property Sorted As Boolean
    End Class

    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnChanged()
        End Sub

        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Friend ReadOnly SeparatorChar As Char = ","c
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property SelectAllItemCaption As String = ""
        Public Property ForceUpdateEditValue As DefaultBoolean

        ' The checked items' values joined with the separator, as the editor's EditValue holds them.
        Public Function GetCheckedItems() As Object
            Return String.Join(SeparatorChar & " ", Items.Where(Function(i) i.CheckState = CheckState.Checked).Select(Function(i) Convert.ToString(i.Value)))
        End Function
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemButtonEdit

        Public Property StoreColorAsInteger As Boolean
        Public Property ColorAlignment As HorzAlignment
        Public Property ShowWebColors As Boolean = True
        Public Property ShowSystemColors As Boolean = True
    End Class

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemRichTextEdit
        Inherits RepositoryItem

        Public Property ShowCaretInReadOnly As Boolean
        Public Property DocumentFormat As Object
    End Class

    Public Class PersistentRepository
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Items As New List(Of RepositoryItem)
    End Class
End Namespace
