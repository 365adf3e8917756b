''' <summary>
''' Shows a captioned pair of left and right check boxes and exposes their state as one integer,
''' where the setter maps 0 to neither, 1 to left only, 2 to right only and 3 to both. Toggling
''' either box sends the summed value back through the setter, which raises EditValueChanged.
''' </summary>
Public Class ctlLeftRightP4P
    Public Event EditValueChanged()
    Private _editValue As Integer = 0

    Public Property EditValue() As Integer
        Get
            Return CInt(chkL.EditValue) + CInt(chkR.EditValue)
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0 to 3 leave both boxes unchanged, yet the event below still fires.
            Select Case value
                Case 0
                    chkL.Checked = False
                    chkR.Checked = False
                Case 1
                    chkL.Checked = True
                    chkR.Checked = False
                Case 2
                    chkL.Checked = False
                    chkR.Checked = True
                Case 3
                    chkL.Checked = True
                    chkR.Checked = True
            End Select
            RaiseEvent EditValueChanged()
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return ctlLabel.Text
        End Get
        Set(ByVal value As String)
            ctlLabel.Text = value
        End Set
    End Property

    Private Sub chkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkL.CheckedChanged, chkR.CheckedChanged
        EditValue = CInt(chkL.EditValue) + CInt(chkR.EditValue)
    End Sub
End Class
