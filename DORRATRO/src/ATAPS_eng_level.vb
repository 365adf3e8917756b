Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Public Class ATAPS_eng_level

    ''' <summary>
    ''' Exposes the combo box's current selection as text, so callers read and write a plain string.
    ''' </summary>
    Public Property EditValue As String
        Get
            ' An empty selection yields an empty string, never Nothing.
            If IsNothing(ImageComboBoxEdit1.EditValue) Then Return String.Empty
            Return CStr(ImageComboBoxEdit1.EditValue)
        End Get
        Set(ByVal value As String)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property
End Class
