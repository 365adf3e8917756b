' Stand-in for DevExpress.XtraEditors.TextEdit: a Windows Forms TextBox whose EditValue and Text are kept in step.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class TextEdit
        Inherits TextBox

        Private _editValue As Object
        Private _settingValue As Boolean
        Private ReadOnly _properties As RepositoryItemTextEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateProperties()
            _properties.OwnerEdit = Me
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                _settingValue = True
                Text = FormatEditValue(value)
                _settingValue = False
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overridable Function FormatEditValue(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not _settingValue Then
                _editValue = Text
                OnEditValueChanged(EventArgs.Empty)
            End If
        End Sub

        Protected Overridable Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class
End Namespace
