Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The main window behind the login (J01's last step, J13), on a fresh solo database made from the
' shipped schema.
Public Class MainWindowTests

    ' J01: after the login the main window opens on the appointments page.
    <Fact>
    Public Sub Start_TheMainWindowOpensAfterTheLogin()
        Assert.Equal(New Object() {True, "Appointments"}, ProgramDomain.Run(AddressOf OpenTheMainWindow))
    End Sub

    Private Shared Sub OpenTheMainWindow()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ProgramDomain.SetResult(main.Visible, main.RibbonControl1.SelectedPage.Text)
    End Sub

    ' J13: a click on a group of the navigation bar shows that group's ribbon page.
    <Fact>
    Public Sub NavigationGroupClick_ShowsTheGroupsRibbonPage()
        Assert.Equal(New Object() {"Reports"}, ProgramDomain.Run(AddressOf ClickReports))
    End Sub

    Private Shared Sub ClickReports()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim header As Button = main.NavBarControlMain.Controls.OfType(Of Button)().First(Function(b) b.Text = "Reports")
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(header, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        ProgramDomain.SetResult(main.RibbonControl1.SelectedPage.Text)
    End Sub

End Class
