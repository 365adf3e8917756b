''' <summary>
''' Exposes the image combo box's selection as an Integer; CInt reads a Nothing value as 0.
''' </summary>
Public Class Oral_Perio
    Public Property EditValue() As Integer
        Get
            Return CInt(ImageComboBoxEdit1.EditValue)
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property
End Class
