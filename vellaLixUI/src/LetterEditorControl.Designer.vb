Partial Class LetterEditorControl
    Inherits DevExpress.XtraRichEdit.RichEditControl

End Class
