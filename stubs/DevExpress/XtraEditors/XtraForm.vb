' Stand-in for DevExpress.XtraEditors.XtraForm: a Windows Forms Form with a plain look-and-feel setting.
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
    End Class
End Namespace
