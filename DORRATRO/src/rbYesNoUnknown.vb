''' <summary>
''' Exposes the radio group's value as a String, returning String.Empty when the group holds Nothing
''' and its CStr conversion otherwise.
''' </summary>
Public Class rbYesNoUnknown


    Public Property EditValue() As String

        Get
            If IsNothing(rgrpYesNo.EditValue) = False Then
                EditValue = CStr(rgrpYesNo.EditValue)
            Else
                EditValue = String.Empty
            End If
        End Get
        Set(ByVal value As String)
            rgrpYesNo.EditValue = value
        End Set
    End Property
End Class
