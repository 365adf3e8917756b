' Stand-in for DevExpress.XtraEditors.XtraUserControl: a Windows Forms UserControl with a plain look-and-feel setting.
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraEditors
    Public Class XtraUserControl
        Inherits UserControl

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        ' Mono checks a control's data bindings only when it gets its binding context while already created: a view
        ' added hidden to a bound form checks its controls' bindings when it is first shown, as Windows Forms does
        ' when it is added.
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Parent IsNot Nothing AndAlso Parent.BindingContext IsNot Nothing Then CheckBindings(Me)
        End Sub

        Private Shared Sub CheckBindings(ByVal parent As Control)
            For Each c As Control In parent.Controls
                If c.DataBindings.Count > 0 AndAlso Not c.DataBindings(0).IsBinding AndAlso c.BindingContext IsNot Nothing Then
                    ' Given none, the control takes its parent's context again and its bindings are checked against it.
                    c.BindingContext = Nothing
                End If
                CheckBindings(c)
            Next
        End Sub
    End Class
End Namespace
