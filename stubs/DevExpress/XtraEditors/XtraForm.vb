' Stand-in for DevExpress.XtraEditors.XtraForm: a Windows Forms Form with a plain look-and-feel setting. A key that is the
' shortcut of an item of its ribbon clicks the item, pressed in the form or in a window inside it (an MDI child). As it
' closes, only its focused control is validated, as on Windows (Mono validates every control).
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New Utils.AppearanceObject

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            For Each ribbon As XtraBars.Ribbon.RibbonControl In Controls.OfType(Of XtraBars.Ribbon.RibbonControl)()
                Dim item As XtraBars.BarItem = ribbon.Items.FirstOrDefault(Function(i) i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = keyData AndAlso i.Enabled)
                If item IsNot Nothing Then
                    item.PerformClick()
                    Return True
                End If
            Next
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ' Mono's close validates every control, so an editor bound to a row that code has changed since would write its
        ' old value back; Windows validates the focused control only (Mono's Validate does nothing).
        Public Overrides Function ValidateChildren() As Boolean
            Dim focused As Control = FocusedControl(Me)
            If focused Is Me OrElse Not focused.CausesValidation Then Return True
            Dim e As New System.ComponentModel.CancelEventArgs()
            GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(focused, New Object() {e})
            If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(focused, New Object() {EventArgs.Empty})
            Return Not e.Cancel
        End Function

        ' The control that has the focus inside a form (the form itself when none has).
        Friend Shared Function FocusedControl(ByVal form As Control) As Control
            Dim focused As Control = form
            While TypeOf focused Is ContainerControl AndAlso CType(focused, ContainerControl).ActiveControl IsNot Nothing
                focused = CType(focused, ContainerControl).ActiveControl
            End While
            Return focused
        End Function
    End Class
End Namespace
