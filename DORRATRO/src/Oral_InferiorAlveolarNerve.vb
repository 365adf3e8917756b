''' <summary>
''' Wraps ImageComboBoxEdit1 so callers get and set its selection through an Integer EditValue
''' property, passed directly to the control.
''' </summary>
Public Class Oral_InferiorAlveolarNerve
    Public Property EditValue() As Integer
        Get
            Return ImageComboBoxEdit1.EditValue
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property

End Class
