' Stand-in for DevExpress.XtraEditors.CheckButton: a Windows Forms CheckBox shown as a button; buttons of the same
' GroupIndex (above -1) on one parent work as one choice.
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class CheckButton
        Inherits CheckBox

        Public Sub New()
            MyBase.Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public Property GroupIndex As Integer = -1
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ImageLocation As ImageLocation
        Public Property StyleController As IStyleController

        Public Shadows Property ImageList As Object
            Get
                Return MyBase.ImageList
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is ImageCollection Then MyBase.ImageList = CType(value, ImageCollection).List Else MyBase.ImageList = TryCast(value, ImageList)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Checked AndAlso GroupIndex >= 0 AndAlso Parent IsNot Nothing Then
                For Each other As CheckButton In Parent.Controls.OfType(Of CheckButton)()
                    If other IsNot Me AndAlso other.GroupIndex = GroupIndex Then other.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    ' A button that shows its drop-down menu (a DXPopupMenu or a ContextMenuStrip) below itself when clicked.
    Public Class DropDownButton
        Inherits SimpleButton

        Public Property DropDownControl As Object
        Public Property MenuManager As Object

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            If TypeOf DropDownControl Is DevExpress.Utils.Menu.DXPopupMenu Then
                CType(DropDownControl, DevExpress.Utils.Menu.DXPopupMenu).ShowPopup(Me, New System.Drawing.Point(0, Height))
            ElseIf TypeOf DropDownControl Is ContextMenuStrip Then
                CType(DropDownControl, ContextMenuStrip).Show(Me, 0, Height)
            End If
        End Sub
    End Class

    Public Class SplitterControl
        Inherits Splitter
    End Class
End Namespace
