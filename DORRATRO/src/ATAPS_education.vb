''' <summary>
''' Exposes ImageComboBoxEdit1's current value as a read/write string property.
''' </summary>
Public Class ATAPS_education

    Public Property EditValue() As String
        Get
            ' An unset value returns String.Empty, so callers get a string instead of Nothing.
            If IsNothing(ImageComboBoxEdit1.EditValue) Then
                Return String.Empty
            Else
                Return CType(ImageComboBoxEdit1.EditValue, String)
            End If
        End Get
        Set(ByVal value As String)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property

End Class
