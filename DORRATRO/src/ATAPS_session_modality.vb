' Exposes the image combo box's edit value as a string property, passing writes straight through
' to the control.
Option Strict On
Option Explicit On
Option Infer Off
Public Class ATAPS_session_modality
    Public Property EditValue As String
        Get
            ' A null value reads back as an empty string.
            If IsNothing(Me.ImageComboBoxEdit1.EditValue) Then
                Return String.Empty
            Else
                Return CStr(Me.ImageComboBoxEdit1.EditValue)
            End If
        End Get
        Set(value As String)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property

End Class
