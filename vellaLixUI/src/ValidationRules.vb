Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

''' <summary>
''' The rules the options and users screens check their editors' values with: a broken rule marks the
''' editor in the error provider, a kept rule clears the mark. Null and DBNull count as empty.
''' </summary>
Public Module ValidationRules

    Public Function Validate_EmptyStringRule(ByVal edit As BaseEdit, ByVal errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider) As Boolean
        If Convert.ToString(edit.EditValue).Trim.Length = 0 Then
            errorProvider.SetError(CType(edit, Control), "This field can't be empty", ErrorType.Critical)
            Return False
        End If
        errorProvider.SetError(CType(edit, Control), "")
        Return True
    End Function

    ''' <summary>
    ''' The client ID format is filled in with String.Format, so it must hold the {0} the number goes in.
    ''' </summary>
    Public Function Validate_NotContainsRule(ByVal edit As BaseEdit, ByVal errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider) As Boolean
        If Not Convert.ToString(edit.EditValue).Contains("{0}") Then
            errorProvider.SetError(CType(edit, Control), "The format must contain {0}", ErrorType.Critical)
            Return False
        End If
        errorProvider.SetError(CType(edit, Control), "")
        Return True
    End Function

End Module
