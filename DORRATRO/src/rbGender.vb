''' <summary>
''' Passes EditValue straight through to and from the rgrpGender radio group, untyped.
''' </summary>
Public Class rbGender

    Public Property EditValue
        Get
            Return rgrpGender.EditValue
        End Get
        Set(value)
            rgrpGender.EditValue = value
        End Set
    End Property

End Class
