' Stand-in for DevExpress.XtraEditors.XtraUserControl: a Windows Forms UserControl with a plain look-and-feel setting.
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraEditors
    Public Class XtraUserControl
        Inherits UserControl

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class
End Namespace
