Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The letters jobs (J58..J64) behind the login, on a fresh solo database, with a small template in the
' domain's folder (the template folder the settings name).
Public Class LettersJobsTests

    ' J58: a click on a template's link in the Letters group opens the editor with that template.
    <Fact>
    Public Sub TemplateLink_OpensTheTemplateInTheEditor()
        Dim result As Object() = ProgramDomain.Run(AddressOf OpenTheTemplate)
        Assert.Equal("Hello", result(0))
    End Sub

    Private Shared Sub PutTemplate()
        File.WriteAllText(Path.Combine(ProgramDomain.Folder, "Intro Letter.rtf"), "{\rtf1\ansi Hello\par}")
    End Sub

    Private Shared Function OpenTemplate() As vellaLix.UI.TemplateEditorDX
        PutTemplate()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim link As DevExpress.XtraNavBar.NavBarItemLink = main.navgrpLetters.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)().First(Function(l) l.Caption = "Intro Letter")
        main.NavBarControlMain.ClickLink(link)
        Return ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
    End Function

    Private Shared Sub OpenTheTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    ' J64: "Save as Template" in a new editor saves the letter under the given name in the template folder.
    <Fact>
    Public Sub SaveAsTemplate_WritesTheTemplateToTheTemplateFolder()
        Dim result As Object() = ProgramDomain.Run(AddressOf SaveAsTemplate)
        Assert.Equal(True, result(0))
    End Sub

    Private Shared Sub SaveAsTemplate()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmLetters.PerformClick()
        Dim editor As vellaLix.UI.TemplateEditorDX = ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
        editor.RichEditControl.Text = "Dear client"
        Dim answer As EventHandler = Sub()
                                         For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Template Name").ToList()
                                             box.Controls.OfType(Of TextBox)().First().Text = "Thanks"
                                             box.AcceptButton.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.barbtnitmSaveAsTemplate.PerformClick()
        RemoveHandler Application.Idle, answer
        ProgramDomain.SetResult(File.Exists(Path.Combine(ProgramDomain.Folder, "Thanks.docx")), ProgramDomain.Messages.ToArray())
    End Sub

End Class
