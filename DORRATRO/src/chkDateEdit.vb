''' <summary>
''' Unchecking disables the date editor and sets it to DBNull, so a bound date column is cleared;
''' checking re-enables it.
''' </summary>
Public Class chkDateEdit

    Private Sub CheckEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.EditValueChanged
        Select Case CheckEdit1.Checked
            Case False
                DateEdit1.Enabled = False
                DateEdit1.EditValue = DBNull.Value

            Case True
                DateEdit1.Enabled = True

        End Select
    End Sub

End Class
