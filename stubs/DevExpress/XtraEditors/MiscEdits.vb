' Stand-in for the smaller DevExpress.XtraEditors editors: MemoExEdit (a MemoEdit), ColorEdit (a TextEdit holding a
' Color, picked in a ColorDialog), and the progress bars (Windows Forms ProgressBars).
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class MemoExEdit
        Inherits MemoEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoExEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoExEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemMemoExEdit)
            End Get
        End Property
    End Class

    Public Class ColorEdit
        Inherits TextEdit

        Public Sub New()
            [ReadOnly] = True
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemColorEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemColorEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemColorEdit)
            End Get
        End Property

        Public Property Color As Color
            Get
                If TypeOf EditValue Is Color Then Return CType(EditValue, Color)
                If TypeOf EditValue Is Integer Then Return Color.FromArgb(CInt(EditValue))
                Return Color.Empty
            End Get
            Set(ByVal value As Color)
                EditValue = If(Properties.StoreColorAsInteger, CObj(value.ToArgb()), value)
            End Set
        End Property

        ' The box shows the colour (a box can't be see-through: a transparent colour, or none, shows as the window's).
        Protected Overrides Function FormatEditValue(ByVal value As Object) As String
            Dim c As Color = Color
            BackColor = If(c.IsEmpty OrElse c.A = 0, SystemColors.Window, Color.FromArgb(255, c))
            Return If(c.IsEmpty OrElse c.A = 0, "", c.Name)
        End Function

        ''' <summary>
        ''' Clicking opens a Windows Forms ColorDialog, while DevExpress's ColorEdit drops down its
        ''' own colour palette.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dialog As New ColorDialog With {.Color = Color}
                If dialog.ShowDialog(Me) = DialogResult.OK Then Color = dialog.Color
            End Using
        End Sub
    End Class

    Public Class ProgressBarControl
        Inherits ProgressBar
        Implements BaseEdit

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As New RepositoryItemProgressBar
        Public Property StyleController As IStyleController

        Public Property Position As Integer
            Get
                Return Value
            End Get
            Set(ByVal v As Integer)
                ' Only Properties.Maximum is copied. Properties.Minimum is ignored, so the range
                ' starts at the bar's own Minimum, which this stub never sets. DevExpress uses
                ' both.
                Maximum = Properties.Maximum
                Value = Math.Max(Minimum, Math.Min(Maximum, v))
            End Set
        End Property

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return Position
            End Get
            Set(ByVal v As Object)
                Position = If(IsEmpty(v), 0, CInt(v))
            End Set
        End Property
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBarControl

        Public Sub New()
            Style = ProgressBarStyle.Marquee
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property [Step] As Integer = 10
        ''' <summary>
        ''' ShowTitle and Stopped are only stored: no percentage text is drawn and a marquee never
        ''' stops, unlike DevExpress.
        ''' </summary>
        Public Property ShowTitle As Boolean
        Public Property Stopped As Boolean
    End Class
End Namespace
