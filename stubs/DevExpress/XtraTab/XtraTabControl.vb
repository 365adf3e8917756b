' Stand-in for DevExpress.XtraTab: XtraTabControl is a Windows Forms TabControl of XtraTabPages (TabPages); a page that
' is not PageVisible is taken out of the tab strip until it is made visible again.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraTab
    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InAllTabPageHeaders
        InAllTabPagesAndTabControlHeader
        InActiveTabPageAndTabControlHeader
    End Enum

    Public Enum TabButtonShowMode
        [Default]
        Always
        WhenNeeded
        Never
    End Enum

    Public Class TabPageChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal prevPage As XtraTabPage, ByVal page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub

        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)

    Public Class XtraTabPage
        Inherits TabPage

        Private _pageVisible As Boolean = True
        Friend Owner As XtraTabControl

        ''' <summary>
        ''' Image and Tooltip are only stored: the TabPage header shows neither, unlike DevExpress,
        ''' which draws the image in the page header and shows the tooltip over it.
        ''' </summary>
        Public Property Image As System.Drawing.Image
        Public Property Tooltip As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(ByVal value As Boolean)
                _pageVisible = value
                If Owner IsNot Nothing Then Owner.ShowPages()
            End Set
        End Property
    End Class

    Public Class XtraTabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of XtraTabPage)

        Private ReadOnly _owner As XtraTabControl

        Friend Sub New(ByVal owner As XtraTabControl)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each page As XtraTabPage In pages
                Add(page)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XtraTabPage)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.ShowPages()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _owner.ShowPages()
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize

        Private _previous As XtraTabPage
        Private _showing As Boolean

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event SelectedPageChanged As TabPageChangedEventHandler

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        ''' <summary>
        ''' These header and border settings are only stored. The base TabControl keeps its headers
        ''' on top with no close buttons, unlike DevExpress, where HeaderLocation moves the headers
        ''' and ClosePageButtonShowMode adds close buttons to them.
        ''' </summary>
        Public Property HeaderLocation As TabHeaderLocation
        Public Property HeaderOrientation As TabOrientation
        Public Property HeaderAutoFill As DefaultBoolean
        Public Property BorderStyle As BorderStyles
        Public Property BorderStylePage As BorderStyles
        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
        Public Property HeaderButtonsShowMode As TabButtonShowMode
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property MultiLine As DefaultBoolean
            Get
                Return If(MyBase.Multiline, DefaultBoolean.True, DefaultBoolean.False)
            End Get
            Set(ByVal value As DefaultBoolean)
                MyBase.Multiline = value = DefaultBoolean.True
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(SelectedTabPage)
            End Get
            Set(ByVal value As Integer)
                SelectedTabPage = TabPages(value)
            End Set
        End Property

        ' Puts the visible pages in the tab strip, in their order, keeping the selected one.
        Friend Sub ShowPages()
            Dim selected As XtraTabPage = SelectedTabPage
            _showing = True
            Try
                MyBase.TabPages.Clear()
                For Each page As XtraTabPage In TabPages
                    If page.PageVisible Then MyBase.TabPages.Add(page)
                Next
                If selected IsNot Nothing AndAlso selected.PageVisible Then SelectedTab = selected
            Finally
                _showing = False
            End Try
            OnSelectedIndexChanged(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _showing OrElse SelectedTabPage Is _previous Then Return
            Dim args As New TabPageChangedEventArgs(_previous, SelectedTabPage)
            _previous = SelectedTabPage
            RaiseEvent SelectedPageChanged(Me, args)
        End Sub
    End Class
End Namespace
