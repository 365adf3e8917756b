''' <summary>
''' Gets and sets the image combo box's selected value as an Integer, converted by CInt on reading.
''' </summary>
Public Class Oral_Rootshape
    Public Property EditValue() As Integer
        Get
            Return CInt(ImageComboBoxEdit1.EditValue)
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property
End Class
