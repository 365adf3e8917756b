' Stand-in for DevExpress.XtraEditors.LabelControl: a Windows Forms Label that takes its font, colours and image from its Appearance.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AutoSizeMode As LabelAutoSizeMode
        Public Property ImageAlignToText As ImageAlignToText
        Public Property StyleController As IStyleController

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            If Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
            If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
            If Appearance.Image IsNot Nothing Then
                Image = Appearance.Image
                ImageAlign = ContentAlignment.MiddleLeft
                Padding = New Padding(Appearance.Image.Width + 4, 0, 0, 0)
            End If
            If Appearance.TextOptions.HAlignment = HorzAlignment.Center Then TextAlign = ContentAlignment.MiddleCenter
            MyBase.OnHandleCreated(e)
        End Sub
    End Class
End Namespace
