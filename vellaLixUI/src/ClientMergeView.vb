Public Class ClientMergeView
	Implements IClientMerger

	Private mergerctl As ClientMerger

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		mergerctl = New ClientMerger(Me)
		mergerctl.Dock = DockStyle.Fill
        ' Overrides the icon the designer loaded from the form's resources.
        Me.Icon = Global.vellaLix.UI.My.Resources.Resources.mp16
		Me.Controls.Add(mergerctl)

	End Sub

	Public Sub CloseForm() Implements IClientMerger.CloseForm
		Me.Close()
	End Sub

End Class
