''' <summary>
''' Shows the given consultation text in a read-only memo; Copy selects all of it, copies it and
''' closes the window, while Close only closes it.
''' </summary>
Public Class ConsultationPrevDetail

    Public Sub New(ByVal PrevConsultText As String)

        InitializeComponent()

        PrevConsultMemoEdit.Properties.ReadOnly = True

        PrevConsultMemoEdit.Text = PrevConsultText

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        ' Copy acts only on the selection, so all the text is selected first.
        PrevConsultMemoEdit.SelectAll()

        PrevConsultMemoEdit.Copy()

        Me.Close()

    End Sub


End Class
