''' <summary>
''' Hosts a search control and saves its state when the form closes: the layouts of both result
''' grids go to XML files in the control's user directory, and ClientSearchOption is stored as a
''' setting.
''' </summary>
Public Class ClientSearch
#Region "Local Variables"
    ''' <summary>
    ''' Backs ClientSearchOption; this form only reads it on closing.
    ''' </summary>
    Dim _clientSearchOption As Integer

#End Region

#Region "Public Properties"

    Public Property ClientSearchOption() As Integer
        Get
            Return _clientSearchOption
        End Get
        Set(ByVal value As Integer)
            _clientSearchOption = value
        End Set
    End Property
#End Region

#Region "Form Loading and Closing Events"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16
    End Sub

    ''' <summary>
    ''' Runs on every activation, so returning to the form puts focus on the close button.
    ''' </summary>
    Private Sub ClientSearch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        btnClose.Focus()
    End Sub

    Private Sub ClientSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ucSearchControl.ResultGridView.SaveLayoutToXml((System.IO.Path.Combine(ucSearchControl.UserDir, ucSearchControl.GridLayoutFile)))
        ucSearchControl.ResultBandedGridView.SaveLayoutToXml((System.IO.Path.Combine(ucSearchControl.UserDir, ucSearchControl.BandedGridLayoutFile)))

        ' Assigned before SaveSettings so the saved settings include the current option.
        My.MyApplication.LANNEVEL.ClientSearchPreference = ClientSearchOption
        My.MyApplication.LANNEVEL.SaveSettings()

    End Sub

    ''' <summary>
    ''' Shown fires once, after the first Activated, so on first display focus ends in the search
    ''' box.
    ''' </summary>
    Private Sub ClientSearch_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ucSearchControl.FocusToSearchBox()
    End Sub

#End Region

#Region "Buttons et val"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


#End Region

End Class
