''' <summary>
''' Maps the Integer EditValue property onto ImageComboBoxEdit1's EditValue, converting with CInt
''' when read and assigning directly when set.
''' </summary>
Public Class Oral_OcclusionClass
    Public Property EditValue() As Integer
        Get
            Return CInt(ImageComboBoxEdit1.EditValue)
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property
End Class
