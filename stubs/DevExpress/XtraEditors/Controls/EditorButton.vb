' Stand-in for DevExpress.XtraEditors.Controls.EditorButton: the buttons of a ButtonEdit (shown inside it) and the event a click raises.
Imports System.Drawing
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        Ellipsis
        Combo
        SpinRight
        SpinLeft
        SpinUp
        SpinDown
        OK
        Delete
        Undo
        Redo
        Plus
        Minus
        Separator
        Search
        Clear
        DropDown
        BuiltInGlyph
    End Enum

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.ImageLocation = imageLocation
            Me.Image = image
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image, ByVal shortcut As KeyShortcut, ByVal appearance As AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As SuperToolTip, ByVal enableImageTransparency As Boolean)
            Me.New(kind, caption, width, enabled, visible, isLeft, imageLocation, image)
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageLocation As ImageLocation
        Public Property Image As Image
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Index As Integer = -1

        ' The text a plain button shows for this kind of button.
        Friend ReadOnly Property DisplayText As String
            Get
                If Caption <> "" Then Return Caption
                Select Case Kind
                    Case ButtonPredefines.Ellipsis : Return "..."
                    Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "X"
                    Case ButtonPredefines.Plus : Return "+"
                    Case ButtonPredefines.Minus : Return "-"
                    Case ButtonPredefines.OK : Return "OK"
                    Case ButtonPredefines.Combo, ButtonPredefines.Down, ButtonPredefines.DropDown : Return "v"
                    Case Else : Return ""
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits NotificationCollection(Of EditorButton)

        Public Overloads Sub AddRange(ByVal buttons As EditorButton())
            MyBase.AddRange(buttons)
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
            MyBase.InsertItem(index, item)
            Renumber()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Renumber()
        End Sub

        Private Sub Renumber()
            For i As Integer = 0 To Count - 1
                Items(i).Index = i
            Next
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As EditorButton
    End Class
End Namespace
