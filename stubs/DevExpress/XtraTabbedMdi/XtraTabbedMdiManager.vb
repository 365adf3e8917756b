' Stand-in for DevExpress.XtraTabbedMdi: the manager follows the MDI children of its MdiParent form, keeps one page per
' child (added when the child is shown, removed when it closes), shows each child maximized and raises PageAdded and
' SelectedPageChanged as the children come and go and are activated; a child brought to the front is activated.
' Tab header settings are plain properties.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraTabbedMdi
    Public Class XtraMdiTabPage
        Public Sub New(ByVal child As Form)
            MdiChild = child
        End Sub

        Public ReadOnly Property MdiChild As Form
        Public Property Image As Image
        Public Property PageVisible As Boolean = True
        Public Property ShowCloseButton As Utils.DefaultBoolean

        Public Property Text As String
            Get
                Return MdiChild.Text
            End Get
            Set(ByVal value As String)
                MdiChild.Text = value
            End Set
        End Property
    End Class

    Public Class MdiTabPageEventArgs
        Inherits EventArgs

        Public Sub New(ByVal page As XtraMdiTabPage)
            Me.Page = page
        End Sub

        Public ReadOnly Property Page As XtraMdiTabPage
    End Class

    Public Delegate Sub MdiTabPageEventHandler(ByVal sender As Object, ByVal e As MdiTabPageEventArgs)

    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Private _mdiParent As Form
        Private _selected As XtraMdiTabPage
        Private _mdiClient As MdiClient

        Public Sub New()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public ReadOnly Property Pages As New List(Of XtraMdiTabPage)
        Public Property ClosePageButtonShowMode As XtraTab.ClosePageButtonShowMode
        Public Property HeaderButtonsShowMode As XtraTab.TabButtonShowMode
        Public Property FloatOnDoubleClick As Utils.DefaultBoolean
        Public Property FloatOnDrag As Utils.DefaultBoolean
        Public Property Controller As XtraBars.BarAndDockingController
        Public Property ToolTipController As Utils.ToolTipController

        Public Event PageAdded As MdiTabPageEventHandler
        Public Event PageRemoved As MdiTabPageEventHandler
        Public Event SelectedPageChanged As EventHandler

        Public Property MdiParent As Form
            Get
                Return _mdiParent
            End Get
            Set(ByVal value As Form)
                If _mdiParent IsNot Nothing Then RemoveHandler _mdiParent.MdiChildActivate, AddressOf ChildActivated
                _mdiParent = value
                If value IsNot Nothing Then AddHandler value.MdiChildActivate, AddressOf ChildActivated
            End Set
        End Property

        Public Property SelectedPage As XtraMdiTabPage
            Get
                Return _selected
            End Get
            Set(ByVal value As XtraMdiTabPage)
                If value IsNot Nothing Then value.MdiChild.Activate()
            End Set
        End Property

        Private Sub ChildActivated(ByVal sender As Object, ByVal e As EventArgs)
            Dim child = _mdiParent.ActiveMdiChild
            Dim page As XtraMdiTabPage = Nothing
            If _mdiClient Is Nothing Then
                _mdiClient = _mdiParent.Controls.OfType(Of MdiClient)().FirstOrDefault()
                If _mdiClient IsNot Nothing Then AddHandler _mdiClient.Layout, AddressOf ClientLayout
            End If
            If child IsNot Nothing Then
                ' Every page fills the area. Mono keeps a child that is maximized while it is being shown at its
                ' first size, and restores the others when one is maximized: it is maximized once it shows.
                child.BeginInvoke(New MethodInvoker(Sub() If Not child.IsDisposed Then child.WindowState = FormWindowState.Maximized))
                page = Pages.FirstOrDefault(Function(p) p.MdiChild Is child)
                If page Is Nothing Then
                    page = New XtraMdiTabPage(child)
                    Pages.Add(page)
                    AddHandler child.FormClosed, Sub()
                                                     Pages.Remove(page)
                                                     RaiseEvent PageRemoved(Me, New MdiTabPageEventArgs(page))
                                                 End Sub
                    RaiseEvent PageAdded(Me, New MdiTabPageEventArgs(page))
                End If
            End If
            If page IsNot _selected Then
                _selected = page
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End If
        End Sub

        ' Mono only brings a child that is shown again or brought to the front (a view already open) before the
        ' others, without activating it: once that call is done, the child in front is activated as its tab's.
        Private Sub ClientLayout(ByVal sender As Object, ByVal e As LayoutEventArgs)
            Dim front = _mdiParent.ActiveMdiChild
            If front Is Nothing OrElse (_selected IsNot Nothing AndAlso _selected.MdiChild Is front) Then Return
            front.BeginInvoke(New MethodInvoker(Sub()
                                                    If _mdiParent.ActiveMdiChild Is front AndAlso (_selected Is Nothing OrElse _selected.MdiChild IsNot front) Then front.Activate()
                                                End Sub))
        End Sub
    End Class
End Namespace
