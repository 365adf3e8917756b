''' <summary>
''' Exposes the image combo box's value as an Integer, converted with CInt on each read.
''' </summary>
Public Class Oral_AvailableSpace
    Public Property EditValue() As Integer
        Get
            EditValue = CInt(ImageComboBoxEdit1.EditValue)
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property
End Class
