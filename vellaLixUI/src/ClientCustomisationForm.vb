' Form whose constructor does nothing beyond calling InitializeComponent to build its controls.
Imports DevExpress.XtraLayout.Customization

Public Class ClientCustomisationForm
    Public Sub New()
        InitializeComponent()

    End Sub

    Private Sub setupPropertiesWindow()

    End Sub
End Class
