' Stand-in for DevExpress.XtraEditors.XtraForm: a Windows Forms Form with a plain look-and-feel setting. A key that is the
' shortcut of an item of its ribbon clicks the item, pressed in the form or in a window inside it (an MDI child).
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
    End Class
End Namespace
