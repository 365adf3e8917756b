''' <summary>
''' Raises ScoreChanged whenever RadioGroup1's value changes, with the handler attached once the
''' control loads.
''' </summary>
Public Class rbYBOCS

	Public Event ScoreChanged()

	Private Sub rbCYBOCS_EditValueChanged(sender As Object, e As EventArgs)
		RaiseEvent ScoreChanged()
	End Sub

	Private Sub rbCYBOCS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		AddHandler RadioGroup1.EditValueChanged, AddressOf rbCYBOCS_EditValueChanged
	End Sub
End Class
