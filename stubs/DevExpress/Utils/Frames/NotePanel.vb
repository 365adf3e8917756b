' Stand-in for DevExpress.Utils.Frames.NotePanel8_1: a note shown as a bordered Windows Forms Label.
Imports System.Windows.Forms

Namespace DevExpress.Utils.Frames
    Public Class NotePanel8_1
        Inherits Label

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property MaxRows As Integer = 5
    End Class
End Namespace
