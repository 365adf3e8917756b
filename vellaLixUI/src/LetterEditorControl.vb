''' <summary>
''' Rich-text editor that inherits all its behavior from DevExpress RichEditControl; the empty
''' constructor implicitly calls the base constructor.
''' </summary>
Public Class LetterEditorControl
    Inherits DevExpress.XtraRichEdit.RichEditControl

    Public Sub New()
    End Sub
End Class
