''' <summary>
''' The memo editor the client screen creates for its consultation, history and custom text fields;
''' the spell checker is told to treat it as a memo edit.
''' </summary>
Public Class ClientViewMemoEdit
    Inherits DevExpress.XtraEditors.MemoEdit
End Class
