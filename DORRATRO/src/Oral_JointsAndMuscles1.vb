''' <summary>
''' Passes an Integer EditValue through to ImageComboBoxEdit1, so reading or setting the property
''' reads or changes that control's selection.
''' </summary>
Public Class Oral_JointsAndMuscles1
    Public Property EditValue() As Integer
        Get
            Return ImageComboBoxEdit1.EditValue
        End Get
        Set(ByVal value As Integer)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property

End Class
