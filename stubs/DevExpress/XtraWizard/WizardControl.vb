' Stand-in for DevExpress.XtraWizard: a WizardControl is a Panel that shows one of its pages at a time under the page's
' title, with Back, Next (Finish on the last page) and Cancel buttons; SelectedPageChanging may send the user to another
' page. A welcome page shows its introduction.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraWizard
    Public Enum WizardStyle
        Wizard97
        WizardAero
    End Enum

    Public Enum Direction
        Forward
        Backward
    End Enum

    Public Class BaseWizardPage
        Inherits Panel

        Private _allowNext As Boolean = True

        Public Property AllowNext As Boolean
            Get
                Return _allowNext
            End Get
            Set(ByVal value As Boolean)
                _allowNext = value
                If TypeOf Parent Is WizardControl Then CType(Parent, WizardControl).ShowButtons()
            End Set
        End Property
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage

        Public Property IntroductionText As String = ""

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area As Rectangle = ClientRectangle
            area.Inflate(-12, -12)
            TextRenderer.DrawText(e.Graphics, IntroductionText, Font, area, ForeColor, TextFormatFlags.WordBreak)
        End Sub
    End Class

    ''' <summary>
    ''' This page shows no text of its own here, unlike the DevExpress completion page, which shows
    ''' its finishing text.
    ''' </summary>
    Public Class CompletionWizardPage
        Inherits BaseWizardPage
    End Class

    Public Class WizardPageChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal prevPage As BaseWizardPage, ByVal page As BaseWizardPage, ByVal direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub

        Public ReadOnly Property PrevPage As BaseWizardPage
        Public Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Class WizardPageChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal prevPage As BaseWizardPage, ByVal page As BaseWizardPage, ByVal direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub

        Public ReadOnly Property PrevPage As BaseWizardPage
        Public ReadOnly Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Delegate Sub WizardPageChangingEventHandler(ByVal sender As Object, ByVal e As WizardPageChangingEventArgs)
    Public Delegate Sub WizardPageChangedEventHandler(ByVal sender As Object, ByVal e As WizardPageChangedEventArgs)

    Public Class WizardPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseWizardPage)

        ' The pages in the order given; a page the designer added as a control already is moved to its place.
        Public Sub AddRange(ByVal pages As BaseWizardPage())
            For Each page As BaseWizardPage In pages
                Remove(page)
                Add(page)
            Next
        End Sub
    End Class

    Public Class WizardControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private ReadOnly _buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly _cancel As New Button With {.Text = "Cancel"}
        Private ReadOnly _next As New Button With {.Text = "Next >"}
        Private ReadOnly _back As New Button With {.Text = "< Back"}
        Private ReadOnly _title As New Label With {.Dock = DockStyle.Top, .Height = 36, .Padding = New Padding(12, 10, 12, 0), .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Private _selected As BaseWizardPage

        Public Event SelectedPageChanging As WizardPageChangingEventHandler
        Public Event SelectedPageChanged As WizardPageChangedEventHandler
        Public Event FinishClick As CancelEventHandler

        Public Sub New()
            _buttons.Controls.AddRange(New Control() {_cancel, _next, _back})
            Controls.Add(_buttons)
            Controls.Add(_title)
            AddHandler _back.Click, Sub(s, e) MoveTo(Pages.IndexOf(_selected) - 1, Direction.Backward)
            AddHandler _next.Click, AddressOf NextButton_Click
            AddHandler _cancel.Click, Sub(s, e) FindForm()?.Close()
        End Sub

        Public ReadOnly Property Pages As New WizardPageCollection
        ''' <summary>
        ''' WizardStyle, ShowHeaderImage and Image are only stored in this stub, while DevExpress
        ''' lays out the wizard and draws its header image from them.
        ''' </summary>
        Public Property WizardStyle As WizardStyle
        Public Property ShowHeaderImage As Boolean
        Public Property Image As Image

        Public Property SelectedPage As BaseWizardPage
            Get
                Return _selected
            End Get
            Set(ByVal value As BaseWizardPage)
                Show(value)
            End Set
        End Property

        Private Sub NextButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Pages.IndexOf(_selected) = Pages.Count - 1 Then
                RaiseEvent FinishClick(Me, New CancelEventArgs())
            Else
                MoveTo(Pages.IndexOf(_selected) + 1, Direction.Forward)
            End If
        End Sub

        Private Sub MoveTo(ByVal index As Integer, ByVal direction As Direction)
            If index < 0 OrElse index >= Pages.Count Then Return
            Dim args As New WizardPageChangingEventArgs(_selected, Pages(index), direction)
            RaiseEvent SelectedPageChanging(Me, args)
            If args.Cancel OrElse args.Page Is _selected Then Return
            Dim previous As BaseWizardPage = _selected
            Show(args.Page)
            RaiseEvent SelectedPageChanged(Me, New WizardPageChangedEventArgs(previous, _selected, direction))
        End Sub

        Private Overloads Sub Show(ByVal page As BaseWizardPage)
            _selected = page
            ' Only the page's Text goes in the header here, unlike DevExpress, which also shows
            ' the page's description text under its title.
            _title.Text = page.Text
            For Each p As BaseWizardPage In Pages
                p.Visible = p Is page
                If p Is page Then p.Dock = DockStyle.Fill : p.BringToFront()
            Next
            ShowButtons()
        End Sub

        Friend Sub ShowButtons()
            Dim index As Integer = Pages.IndexOf(_selected)
            _back.Enabled = index > 0
            _next.Enabled = _selected Is Nothing OrElse _selected.AllowNext
            _next.Text = If(index = Pages.Count - 1, "Finish", "Next >")
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is BaseWizardPage AndAlso Not Pages.Contains(CType(e.Control, BaseWizardPage)) Then Pages.Add(CType(e.Control, BaseWizardPage))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _selected Is Nothing AndAlso Pages.Count > 0 Then Show(Pages(0))
        End Sub
    End Class
End Namespace
