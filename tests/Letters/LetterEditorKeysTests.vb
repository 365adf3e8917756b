Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' Editing a letter: the search key and the header/footer items.
Partial Public Class LettersJobsTests

    ' F3 on the selected word selects its next occurrence (on the next line), Shift+F3 the one before again.
    <Fact>
    Public Sub SearchKey_SelectsTheSelectedWordsNextOccurrenceAndShiftTheOneBefore()
        Dim result As Object() = ProgramDomain.Run(AddressOf SearchTheSelectedWord)
        Assert.Equal({"Ann", "19", "Ann", "5"}, CType(result(0), String()))
    End Sub

    Private Shared Sub SearchTheSelectedWord()
        Dim box As DevExpress.XtraRichEdit.RichEditControl = OpenTemplate().RichEditControl
        box.Text = "Dear Ann," & vbCrLf & "Thanks, Ann."
        box.Select(5, 3)
        Dim seen As New List(Of String)
        For Each key As Keys In {Keys.F3, Keys.F3 Or Keys.Shift}
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(key)})
            seen.AddRange({box.SelectedText, box.SelectionStart.ToString()})
        Next
        ProgramDomain.SetResult(seen.ToArray(), ProgramDomain.Messages.ToArray())
    End Sub

    ' The header/footer items move the editing into the header, the footer and the first-page header, each
    ' keeping its own text, and back to the letter with its text unchanged; Goto Normal goes back to the letter
    ' from any of them.
    <Fact>
    Public Sub HeaderFooterItems_MoveTheEditingIntoEachPartAndBackToTheLetter()
        Dim result As Object() = ProgramDomain.Run(AddressOf EditTheHeadersAndFooter)
        Assert.Equal({"", "", "Hello (First Name)", "", "Hello (First Name)", "Foot", "Head", "Hello (First Name)", "First", "Hello (First Name)"}, CType(result(0), String()))
    End Sub

    Private Shared Sub EditTheHeadersAndFooter()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        Dim seen As New List(Of String)
        Dim typed As New Dictionary(Of Integer, String) From {{0, "Head"}, {1, "Foot"}, {3, "First"}}
        For Each item As DevExpress.XtraBars.BarItem In {editor.barbtnitmGoToNormal, editor.barbtnitmSwitchHF, editor.barbtnitmGoToNormal, editor.barbtnitmGoToFirst, editor.barbtnitmGoToNormal, editor.barbtnitmSwitchHF, editor.barbtnitmSwitchHF, editor.barbtnitmGoToNormal, editor.barbtnitmGoToFirst, editor.barbtnitmGoToFirst}
            item.PerformClick()
            seen.Add(editor.RichEditControl.Text.Trim())
            If typed.ContainsKey(seen.Count - 1) Then editor.RichEditControl.Text = typed(seen.Count - 1)
        Next
        ProgramDomain.SetResult(seen.ToArray(), ProgramDomain.Messages.ToArray())
    End Sub

    ' Fields double-clicked in the client field list go in at the caret, one after the other.
    <Fact>
    Public Sub FieldList_InsertsEachFieldAtTheCaret()
        Dim result As Object() = ProgramDomain.Run(AddressOf InsertTwoFields)
        Dim seen As String() = CType(result(0), String())
        Assert.Equal("Dear " & seen(0) & seen(1) & ",", seen(2))
    End Sub

    Private Shared Sub InsertTwoFields()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        editor.RichEditControl.Text = "Dear ,"
        editor.RichEditControl.Select(5, 0)
        Dim seen As New List(Of String)
        For i As Integer = 0 To 1
            editor.lstClient.SelectedIndex = i
            seen.Add("(" & editor.lstClient.Text & ")")
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(editor.lstClient, {EventArgs.Empty})
        Next
        seen.Add(editor.RichEditControl.Text.Trim())
        ProgramDomain.SetResult(seen.ToArray(), ProgramDomain.Messages.ToArray())
    End Sub

End Class
