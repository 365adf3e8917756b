' A header control with a title and an optional customize button, which DevExpress layouts can
' size. Init sets the title on bbiTitle and decides whether bbiCustomizeLayout is shown. A click
' on that button is passed on as CustomizeForm. Through IXtraResizableControl it reports a fixed
' height, taken from mainBar when available and 25 otherwise, and it raises Changed on load so
' listeners can query the limits again.
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraBars

Public Class ucFormHeader
    Implements IXtraResizableControl

    Public Event CustomizeForm As EventHandler

    Public ReadOnly Property IsCaptionVisible() As Boolean Implements IXtraResizableControl.IsCaptionVisible
        Get
            Return False
        End Get
    End Property
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub Init(ByVal Title As String, ByVal ShowCustomization As Boolean)
        ' IIf evaluates both branches and returns Object, so CType converts the result back to
        ' BarItemVisibility; when ShowCustomization is false the button is hidden entirely.
        bbiCustomizeLayout.Visibility = CType(IIf(ShowCustomization, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
        Init(Title)
    End Sub
    Public Sub Init(ByVal Title As String)

        HeaderText = Title

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' Raised after base loading, when mainBar has its laid-out height for MinSize and MaxSize.
        RaiseChanged()
    End Sub

    Private Sub bbiCustomizeLayout_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCustomizeLayout.ItemClick
        If Not Object.Equals(CustomizeFormEvent, Nothing) Then
            ' This control becomes the sender, and the bar's ItemClickEventArgs are passed through
            ' unchanged.
            RaiseEvent CustomizeForm(Me, e)
        End If
    End Sub

    Public Event Changed As EventHandler Implements IXtraResizableControl.Changed
    Protected Overridable Sub RaiseChanged()
        If Not Object.Equals(ChangedEvent, Nothing) Then
            RaiseEvent Changed(Me, EventArgs.Empty)
        End If
    End Sub


    Public Property HeaderText As String
        Get
            Return bbiTitle.Caption
        End Get
        Set(value As String)
            bbiTitle.Caption = value
        End Set
    End Property

#Region "IXtraResizableControl"
    Public ReadOnly Property MaxSize() As System.Drawing.Size Implements DevExpress.Utils.Controls.IXtraResizableControl.MaxSize
        Get
            ' With a width of 10000 and equal minimum and maximum heights, the header stretches
            ' only horizontally.
            Return New Size(10000, ControlHeight)
        End Get
    End Property

    Public ReadOnly Property MinSize() As System.Drawing.Size Implements DevExpress.Utils.Controls.IXtraResizableControl.MinSize
        Get
            Return New Size(200, ControlHeight)
        End Get
    End Property

    Private ReadOnly Property ControlHeight() As Integer
        Get
            If Not Object.Equals(mainBar, Nothing) Then
                ' A missing mainBar or one with zero height, such as before layout, falls through
                ' to 25.
                If Not mainBar.Size.IsEmpty AndAlso mainBar.Size.Height <> 0 Then Return mainBar.Size.Height
            End If
            Return 25
        End Get
    End Property

#End Region

End Class
