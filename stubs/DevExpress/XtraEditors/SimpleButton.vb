' Stand-in for DevExpress.XtraEditors.SimpleButton: a Windows Forms Button; its super tip shows as a plain tool tip.
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class SimpleButton
        Inherits Button

        Private _superTip As SuperToolTip
        Private _toolTip As ToolTip

        Public Property ImageLocation As ImageLocation
        Public Property StyleController As IStyleController
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Shadows Property ImageList As Object
            Get
                Return MyBase.ImageList
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is ImageCollection Then MyBase.ImageList = CType(value, ImageCollection).List Else MyBase.ImageList = TryCast(value, ImageList)
            End Set
        End Property

        ' An index past the list's images shows the last one, none when the list is empty (as on Windows).
        Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
            If MyBase.ImageList IsNot Nothing AndAlso ImageIndex >= MyBase.ImageList.Images.Count Then ImageIndex = MyBase.ImageList.Images.Count - 1
            MyBase.OnPaint(pevent)
        End Sub

        Public Property ToolTip As String
            Get
                Return GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetToolTip(Me, value)
            End Set
        End Property

        Public Property SuperTip As SuperToolTip
            Get
                Return _superTip
            End Get
            Set(ByVal value As SuperToolTip)
                _superTip = value
                If _toolTip Is Nothing Then _toolTip = New ToolTip()
                ' In this stub the super tip shows only as its ToString text in a plain tool tip,
                ' and ToolTipTitle and ToolTipIconType are not applied, unlike DevExpress, which
                ' draws a super tip's title and contents as a rich tip.
                _toolTip.SetToolTip(Me, If(value Is Nothing, Nothing, value.ToString()))
            End Set
        End Property
    End Class
End Namespace
