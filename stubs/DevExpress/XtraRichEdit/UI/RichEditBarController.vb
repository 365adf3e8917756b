' Stand-in for DevExpress.XtraRichEdit.UI.RichEditBarController: joins the rich-edit bar items to the editor. When the
' designer ends its set-up, the file and print items run the editor's commands (through its command-factory service,
' which the program may replace) and the undo, redo and clipboard items act on the editor's text. An item the designer
' gives no caption shows its command's name (PrintPreviewItem: "Print Preview").
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.Services

Namespace DevExpress.XtraRichEdit.UI
    Public Class RichEditBarController
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly CommandIds As New Dictionary(Of Type, RichEditCommandId) From {
            {GetType(FileNewItem), RichEditCommandId.FileNew}, {GetType(FileOpenItem), RichEditCommandId.FileOpen},
            {GetType(FileSaveItem), RichEditCommandId.FileSave}, {GetType(FileSaveAsItem), RichEditCommandId.FileSaveAs},
            {GetType(PrintItem), RichEditCommandId.Print}, {GetType(PrintPreviewItem), RichEditCommandId.PrintPreview},
            {GetType(QuickPrintItem), RichEditCommandId.QuickPrint}, {GetType(InsertPageBreakItem), RichEditCommandId.InsertPageBreak}}

        Private ReadOnly _wired As New HashSet(Of BarItem)()

        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As RichEditControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each item As BarItem In BarItems
                If _wired.Add(item) Then AddHandler item.ItemClick, AddressOf OnItemClick
                If String.IsNullOrEmpty(item.Caption) Then item.Caption = Regex.Replace(Regex.Replace(item.GetType().Name, "Items?$", ""), "(?<=[a-z])(?=[A-Z])", " ")
            Next
        End Sub

        Private Sub OnItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            If Control Is Nothing Then Return
            Dim id As RichEditCommandId
            If CommandIds.TryGetValue(sender.GetType(), id) Then
                Dim factory As IRichEditCommandFactoryService = TryCast(Control.GetService(GetType(IRichEditCommandFactoryService)), IRichEditCommandFactoryService)
                Dim command As Commands.RichEditCommand = If(factory Is Nothing, Nothing, factory.CreateCommand(id))
                If command IsNot Nothing Then command.Execute()
            ElseIf TypeOf sender Is UndoItem Then
                Control.Undo()
            ElseIf TypeOf sender Is RedoItem Then
                Control.Redo()
            ElseIf TypeOf sender Is CutItem Then
                Control.Cut()
            ElseIf TypeOf sender Is CopyItem Then
                Control.Copy()
            ElseIf TypeOf sender Is PasteItem Then
                Control.Paste()
            End If
        End Sub
    End Class
End Namespace
