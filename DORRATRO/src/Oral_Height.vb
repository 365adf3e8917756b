''' <summary>
''' Exposes the selected value of ImageComboBoxEdit1 as an Integer EditValue, reading from and
''' writing straight to that control.
''' </summary>
Public Class Oral_Height
    Public Property EditValue() As Integer
        Get
            Return ImageComboBoxEdit1.EditValue
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property

End Class
