Public Class ctlLeftRight

    ''' <summary>
    ''' Occurs when the edit value has been changed.
    ''' </summary>
    Public Event EditValueChanged()

    Private _editValue As Integer = 0

    ''' <summary>
    ''' Gets or sets the edit value of the control.
    ''' </summary>
    ''' <value>
    ''' Returns one of the following values: 0 - nothing selected, 1 - left was selected, 2 - right was selected, 3 - both were selected.
    ''' </value>
    ''' <remarks>
    ''' Raises EditValueChanged event when value has been changed.
    ''' </remarks>
    Public Property EditValue As Integer
        Get
            ' chkL is checked as 1 and chkR as 2, both 0 unchecked, so the sum is the code; both
            ' checked gives 1 + 2 = 3.
            Return CInt(chkL.EditValue) + CInt(chkR.EditValue)
        End Get
        Set(ByVal value As Integer)
            ' A value outside 0 to 3 leaves both checkboxes as they are but still raises
            ' EditValueChanged.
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
            ' Raised on every set, even when the selection did not change.
            RaiseEvent EditValueChanged()
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the caption of the control.
    ''' </summary>
    ''' <value>
    ''' Caption value.
    ''' </value>
    Public Property Caption() As String
        Get
            Return ctlLabel.Text
        End Get
        Set(ByVal value As String)
            ctlLabel.Text = value
        End Set
    End Property

    Private Sub chkbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkL.CheckedChanged, chkR.CheckedChanged
        ' This assignment is what raises EditValueChanged when the user clicks a checkbox.
        EditValue = CInt(chkL.EditValue) + CInt(chkR.EditValue)
        If Not chkL.Checked Then CtlAMDP_Left.Value = ""
        If Not chkR.Checked Then CtlAMDP_Right.Value = ""

    End Sub

    Public Property AMDP_Left As String
        Get
            Return CtlAMDP_Left.Value
        End Get
        Set(ByVal value As String)
            CtlAMDP_Left.Value = value
        End Set
    End Property
    Public Property AMDP_Right As String
        Get
            Return CtlAMDP_Right.Value
        End Get
        Set(ByVal value As String)
            CtlAMDP_Right.Value = value
        End Set
    End Property

    Private Sub CtlAMDP_Left_EditValueChanged() Handles CtlAMDP_Left.EditValueChanged
        ' An empty or Nothing value unchecks the box; any other value, including "0", checks it.
        chkL.Checked = Not (String.IsNullOrEmpty(AMDP_Left) And AMDP_Left <> "0")
    End Sub

    Private Sub CtlAMDP_Right_EditValueChanged() Handles CtlAMDP_Right.EditValueChanged
        chkR.Checked = Not (String.IsNullOrEmpty(AMDP_Right) And AMDP_Right <> "0")

    End Sub
End Class
