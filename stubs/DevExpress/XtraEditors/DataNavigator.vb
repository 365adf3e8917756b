' Stand-in for DevExpress.XtraEditors.DataNavigator: a row of buttons that move through its DataSource's rows, add,
' remove, end and cancel edits; ButtonClick comes first and a handler can take the action over (Handled).
Imports System.Collections.ObjectModel
Imports System.Windows.Forms

Namespace DevExpress.XtraEditors
    Public Enum NavigatorButtonType
        Custom
        First
        PrevPage
        Prev
        [Next]
        NextPage
        Last
        Append
        Remove
        Edit
        EndEdit
        CancelEdit
    End Enum

    Public Enum NavigatorButtonsTextLocation
        None
        Begin
        Center
        [End]
    End Enum

    Public Class NavigatorButton
        Friend ReadOnly Button As New Button With {.Width = 28, .Height = 22, .Margin = New Padding(0)}

        Friend Sub New(ByVal type As NavigatorButtonType, ByVal text As String)
            ButtonType = type
            Button.Text = text
            Button.Tag = Me
        End Sub

        Public ReadOnly Property ButtonType As NavigatorButtonType

        ' The text a button of this type shows.
        Friend Shared Function Symbol(ByVal type As NavigatorButtonType) As String
            Select Case type
                Case NavigatorButtonType.First : Return "|<"
                Case NavigatorButtonType.PrevPage : Return "<<"
                Case NavigatorButtonType.Prev : Return "<"
                Case NavigatorButtonType.Next : Return ">"
                Case NavigatorButtonType.NextPage : Return ">>"
                Case NavigatorButtonType.Last : Return ">|"
                Case NavigatorButtonType.Append : Return "+"
                Case NavigatorButtonType.Remove : Return "-"
                Case NavigatorButtonType.Edit : Return "Edit"
                Case NavigatorButtonType.EndEdit : Return "OK"
                Case NavigatorButtonType.CancelEdit : Return "X"
                Case Else : Return ""
            End Select
        End Function

        ' The visibility set, also while the navigator is not on screen.
        Private _visible As Boolean = True

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Button.Visible = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return Button.Enabled
            End Get
            Set(ByVal value As Boolean)
                Button.Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' The hint is only stored in this stub and never shown, whereas DevExpress shows button
        ''' hints as tool tips over the navigator.
        ''' </summary>
        Public Property Hint As String = ""
        Public Property Tag As Object
    End Class

    Public Class NavigatorButtons
        Inherits Collection(Of NavigatorButton)

        Friend Function Find(ByVal type As NavigatorButtonType) As NavigatorButton
            Return Enumerable.First(Me, Function(b) b.ButtonType = type)
        End Function

        Public ReadOnly Property First As NavigatorButton
            Get
                Return Find(NavigatorButtonType.First)
            End Get
        End Property

        Public ReadOnly Property PrevPage As NavigatorButton
            Get
                Return Find(NavigatorButtonType.PrevPage)
            End Get
        End Property

        Public ReadOnly Property Prev As NavigatorButton
            Get
                Return Find(NavigatorButtonType.Prev)
            End Get
        End Property

        Public ReadOnly Property [Next] As NavigatorButton
            Get
                Return Find(NavigatorButtonType.Next)
            End Get
        End Property

        Public ReadOnly Property NextPage As NavigatorButton
            Get
                Return Find(NavigatorButtonType.NextPage)
            End Get
        End Property

        Public ReadOnly Property Last As NavigatorButton
            Get
                Return Find(NavigatorButtonType.Last)
            End Get
        End Property

        Public ReadOnly Property Append As NavigatorButton
            Get
                Return Find(NavigatorButtonType.Append)
            End Get
        End Property

        Public ReadOnly Property Remove As NavigatorButton
            Get
                Return Find(NavigatorButtonType.Remove)
            End Get
        End Property

        Public ReadOnly Property EndEdit As NavigatorButton
            Get
                Return Find(NavigatorButtonType.EndEdit)
            End Get
        End Property

        Public ReadOnly Property CancelEdit As NavigatorButton
            Get
                Return Find(NavigatorButtonType.CancelEdit)
            End Get
        End Property
    End Class

    Public Class NavigatorButtonClickEventArgs
        Inherits EventArgs

        Public Sub New(ByVal button As NavigatorButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As NavigatorButton
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub NavigatorButtonClickEventHandler(ByVal sender As Object, ByVal e As NavigatorButtonClickEventArgs)

    Public Class DataNavigator
        Inherits FlowLayoutPanel

        Private _dataSource As Object

        Public Event ButtonClick As NavigatorButtonClickEventHandler

        Public Sub New()
            WrapContents = False
            For Each type As NavigatorButtonType In {NavigatorButtonType.First, NavigatorButtonType.PrevPage, NavigatorButtonType.Prev, NavigatorButtonType.Next, NavigatorButtonType.NextPage,
                                                     NavigatorButtonType.Last, NavigatorButtonType.Append, NavigatorButtonType.Remove, NavigatorButtonType.EndEdit, NavigatorButtonType.CancelEdit}
                Dim b As New NavigatorButton(type, NavigatorButton.Symbol(type))
                Buttons.Add(b)
                Controls.Add(b.Button)
                AddHandler b.Button.Click, Sub(s, e) PerformClick(CType(CType(s, Button).Tag, NavigatorButton))
            Next
        End Sub

        Public ReadOnly Property Buttons As New NavigatorButtons
        ''' <summary>
        ''' The style controller is only stored here and nothing reads it, whereas in DevExpress it
        ''' supplies the navigator's appearance settings.
        ''' </summary>
        Public Property StyleController As IStyleController
        ''' <summary>
        ''' The text location is only stored, since this stub draws no record position text beside
        ''' its buttons, unlike DevExpress, where this setting places that text.
        ''' </summary>
        Public Property TextLocation As NavigatorButtonsTextLocation
        Public Property DataMember As String = ""

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
            End Set
        End Property

        Private ReadOnly Property Manager As CurrencyManager
            Get
                If _dataSource Is Nothing OrElse BindingContext Is Nothing Then Return Nothing
                Return TryCast(BindingContext(_dataSource, DataMember), CurrencyManager)
            End Get
        End Property

        ' The visible buttons share the navigator's width, 28 px each at most and none narrower than its symbol needs
        ' (a button's text takes 4 px of border each side, and Mono wraps text that doesn't fit).
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            Dim shown As Integer = Enumerable.Count(Buttons, Function(b) b.Visible)
            If shown > 0 Then
                For Each b As NavigatorButton In Buttons
                    Dim needed As Integer = TextRenderer.MeasureText(b.Button.Text, b.Button.Font, Drawing.Size.Empty, TextFormatFlags.NoPadding).Width + 8
                    b.Button.Width = Math.Min(28, Math.Max(needed, ClientSize.Width \ shown))
                Next
            End If
            MyBase.OnLayout(levent)
        End Sub

        Private Sub PerformClick(ByVal button As NavigatorButton)
            Dim args As New NavigatorButtonClickEventArgs(button)
            RaiseEvent ButtonClick(Me, args)
            Dim cm As CurrencyManager = Manager
            If args.Handled OrElse cm Is Nothing Then Return
            Select Case button.ButtonType
                Case NavigatorButtonType.First : cm.Position = 0
                Case NavigatorButtonType.Prev : cm.Position -= 1
                Case NavigatorButtonType.PrevPage : cm.Position -= 10
                Case NavigatorButtonType.Next : cm.Position += 1
                Case NavigatorButtonType.NextPage : cm.Position += 10
                Case NavigatorButtonType.Last : cm.Position = cm.Count - 1
                Case NavigatorButtonType.Append : cm.AddNew()
                Case NavigatorButtonType.Remove : If cm.Position >= 0 Then cm.RemoveAt(cm.Position)
                Case NavigatorButtonType.EndEdit : cm.EndCurrentEdit()
                Case NavigatorButtonType.CancelEdit : cm.CancelCurrentEdit()
            End Select
        End Sub
    End Class
End Namespace
