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
        Assert.Equal("Hello (First Name)", result(0))
    End Sub

    ' J59: "Merge" in the editor fills the template's fields from the selected client.
    <Fact>
    Public Sub Merge_FillsTheClientsFields()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeTheTemplate)
        Assert.Equal("Hello Ann", result(0))
    End Sub

    Private Shared Sub MergeTheTemplate()
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Ann', 'Jones', 1)", client.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentCancelled]) VALUES (?, ?, ?, 0)", Guid.NewGuid().ToString(), client.ToString(), Date.Today.AddDays(1))
        End Using
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        editor.ClientGUID = client
        editor.btnMerge.PerformClick()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    Private Shared Sub PutTemplate()
        File.WriteAllText(Path.Combine(ProgramDomain.Folder, "Intro Letter.rtf"), "{\rtf1\ansi Hello (First Name)\par}")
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
