Partial Public Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm

    Partial Public Class CustomQuickPrintCommand
        Inherits DevExpress.XtraRichEdit.Commands.QuickPrintCommand

        ' Summary:
        '     Initializes a new instance of the DevExpress.XtraRichEdit.Commands.QuickPrintCommand
        '     class.
        '
        ' Parameters:
        '   control:
        '     Implements the DevExpress.XtraRichEdit.IRichEditControl interface, which
        '     provides access to an internal document model, views, options, etc.
        Public Sub New(control As DevExpress.XtraRichEdit.IRichEditControl, _
                       savePrompter As SaveAfterPrint, _
                       clientSelectionChecker As CheckedClientSelection)
            ' Both delegates must be supplied, because ExecuteCore invokes them without
            ' checking for Nothing, after printing has already run.
            MyBase.New(control)
            SavePromptDelegate = savePrompter
            CheckedClientSelectionDelegate = clientSelectionChecker
        End Sub

        ' Summary:
        '     The Quick Print command execution logic.
        Protected Overrides Sub ExecuteCore()
            ' The print always runs first; the client-selection check is asked only
            ' afterwards, and the save prompt follows only when that check returns True.
            MyBase.ExecuteCore()
            If CheckedClientSelectionDelegate.Invoke = True Then
                SavePromptDelegate.Invoke()
            End If
        End Sub

    End Class

    Public Delegate Function CheckedClientSelection() As Boolean
    Public Delegate Sub SaveAfterPrint()
End Class
