' Stand-in for DevExpress.XtraRichEdit.Design: the font-size drop-down editor of the rich-edit font bar.
Namespace DevExpress.XtraRichEdit.Design
    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits XtraEditors.Repository.RepositoryItemComboBox

        Public Property Control As RichEditControl
    End Class
End Namespace
