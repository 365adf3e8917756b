' Stand-in for DevExpress.XtraRichEdit.Forms.Design: the border line style, border line weight and
' floating object outline weight drop-down editors of the rich-edit table and drawing bars.
Namespace DevExpress.XtraRichEdit.Forms.Design
    Public Class RepositoryItemBorderLineStyle
        Inherits XtraEditors.Repository.RepositoryItemComboBox

        Public Property Control As RichEditControl
    End Class

    Public Class RepositoryItemBorderLineWeight
        Inherits RepositoryItemBorderLineStyle
    End Class

    Public Class RepositoryItemFloatingObjectOutlineWeight
        Inherits RepositoryItemBorderLineStyle
    End Class
End Namespace
