' Stand-in for DevExpress.XtraEditors.Repository: an editor's Properties; the settings that change what the editor does are passed on to it.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        ' The editor these properties belong to (Nothing for a repository item of a grid column).
        Protected Friend OwnerEdit As Control

        Public Property [ReadOnly] As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _passwordChar As Char

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(ByVal value As Char)
                _passwordChar = value
                If TypeOf OwnerEdit Is TextBox Then CType(OwnerEdit, TextBox).PasswordChar = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Property Caption As String
            Get
                Return If(OwnerEdit Is Nothing, "", OwnerEdit.Text)
            End Get
            Set(ByVal value As String)
                If OwnerEdit IsNot Nothing Then OwnerEdit.Text = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public ReadOnly Property Items As New Controls.RadioGroupItemCollection
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemTextEdit

        Public Property Caption As String = ""
    End Class
End Namespace
