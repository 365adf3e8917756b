''' <summary>
''' Wraps ImageComboBoxEdit1's EditValue as a string property, returning an empty string when it is
''' Nothing and passing assignments straight through.
''' </summary>
Public Class ATAPS_referrer_type

    Public Property EditValue As String
        Get
            If IsNothing(ImageComboBoxEdit1.EditValue) = True Then Return String.Empty
            Return ImageComboBoxEdit1.EditValue
        End Get
        Set(value As String)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property

End Class
