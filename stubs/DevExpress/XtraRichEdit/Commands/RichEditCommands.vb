' Stand-in for DevExpress.XtraRichEdit.Commands: the editor's file and print commands, each doing its work on the
' RichEditControl it was made for (new, open, save, save as, print, print preview, quick print, page break).
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace DevExpress.XtraRichEdit
    ' What a command works on: the rich-edit control.
    Public Interface IRichEditControl
        ReadOnly Property Document As API.Native.Document
    End Interface

    Public Enum RichEditCommandId
        None
        FileNew
        FileOpen
        FileSave
        FileSaveAs
        Print
        PrintPreview
        QuickPrint
        InsertPageBreak
    End Enum
End Namespace

Namespace DevExpress.XtraRichEdit.Commands
    Public MustInherit Class RichEditCommand
        Protected Sub New(ByVal control As IRichEditControl)
            Me.Control = control
        End Sub

        Public ReadOnly Property Control As IRichEditControl

        Protected ReadOnly Property Editor As RichEditControl
            Get
                ' If the control implements IRichEditControl but is not a RichEditControl, this
                ' cast throws InvalidCastException for every command except
                ' InsertPageBreakCommand. DevExpress commands work through the interface instead.
                Return DirectCast(Control, RichEditControl)
            End Get
        End Property

        Public Sub Execute()
            ExecuteCore()
        End Sub

        Protected MustOverride Sub ExecuteCore()
    End Class

    Public Class CreateEmptyDocumentCommand
        Inherits RichEditCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Editor.CreateNewDocument()
        End Sub
    End Class

    Public Class LoadDocumentCommand
        Inherits RichEditCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Using dialog As New OpenFileDialog() With {.Filter = "Documents (*.docx;*.rtf;*.txt;*.htm)|*.docx;*.rtf;*.doc;*.txt;*.htm;*.html|All files (*.*)|*.*"}
                If dialog.ShowDialog() = DialogResult.OK Then Editor.LoadDocument(dialog.FileName)
            End Using
        End Sub
    End Class

    Public Class SaveDocumentCommand
        Inherits RichEditCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Editor.SaveDocument()
        End Sub
    End Class

    Public Class SaveDocumentAsCommand
        Inherits RichEditCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Editor.SaveDocumentAs()
        End Sub
    End Class

    ' Prints the document's lines on the default printer.
    Public Class QuickPrintCommand
        Inherits RichEditCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Using doc As PrintDocument = Editor.CreatePrintDocument()
                doc.Print()
            End Using
        End Sub
    End Class

    Public Class PrintCommand
        Inherits QuickPrintCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Using doc As PrintDocument = Editor.CreatePrintDocument(), dialog As New PrintDialog() With {.Document = doc}
                If dialog.ShowDialog() = DialogResult.OK Then doc.Print()
            End Using
        End Sub
    End Class

    Public Class PrintPreviewCommand
        Inherits QuickPrintCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Editor.ShowPrintPreview()
        End Sub
    End Class

    ' A page break is a form feed in the document's text.
    Public Class InsertPageBreakCommand
        Inherits RichEditCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        Protected Overrides Sub ExecuteCore()
            Control.Document.InsertText(Control.Document.CaretPosition, vbLf & ChrW(12))
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Services
    Public Interface IRichEditCommandFactoryService
        Function CreateCommand(ByVal id As RichEditCommandId) As Commands.RichEditCommand
    End Interface

    ' The editor's own commands by id.
    Friend Class RichEditCommandFactoryService
        Implements IRichEditCommandFactoryService

        Private ReadOnly _control As IRichEditControl

        Public Sub New(ByVal control As IRichEditControl)
            _control = control
        End Sub

        Public Function CreateCommand(ByVal id As RichEditCommandId) As Commands.RichEditCommand Implements IRichEditCommandFactoryService.CreateCommand
            Select Case id
                Case RichEditCommandId.FileNew : Return New Commands.CreateEmptyDocumentCommand(_control)
                Case RichEditCommandId.FileOpen : Return New Commands.LoadDocumentCommand(_control)
                Case RichEditCommandId.FileSave : Return New Commands.SaveDocumentCommand(_control)
                Case RichEditCommandId.FileSaveAs : Return New Commands.SaveDocumentAsCommand(_control)
                Case RichEditCommandId.Print : Return New Commands.PrintCommand(_control)
                Case RichEditCommandId.PrintPreview : Return New Commands.PrintPreviewCommand(_control)
                Case RichEditCommandId.QuickPrint : Return New Commands.QuickPrintCommand(_control)
                Case RichEditCommandId.InsertPageBreak : Return New Commands.InsertPageBreakCommand(_control)
                Case Else : Return Nothing
            End Select
        End Function
    End Class
End Namespace
