' Stand-in for DevExpress.XtraEditors.PictureEdit: a Windows Forms PictureBox whose EditValue is its image (an Image or
' the image file's bytes).
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class PictureEdit
        Inherits PictureBox
        Implements BaseEdit

        Private _editValue As Object
        Private ReadOnly _properties As New RepositoryItemPictureEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties.OwnerEdit = Me
        End Sub

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController
        Public Property SuperTip As DevExpress.Utils.SuperToolTip

        Public Property ToolTip As String
            Get
                Return GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetToolTip(Me, value)
            End Set
        End Property

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                _editValue = value
                If TypeOf value Is Image Then
                    MyBase.Image = CType(value, Image)
                ElseIf TypeOf value Is Byte() AndAlso CType(value, Byte()).Length > 0 Then
                    MyBase.Image = Image.FromStream(New MemoryStream(CType(value, Byte())))
                Else
                    MyBase.Image = Nothing
                End If
                ' Raised on every set, even when the same value is set again, whereas DevExpress
                ' raises EditValueChanged only when the value changes.
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(ByVal value As Image)
                EditValue = value
            End Set
        End Property
    End Class
End Namespace
