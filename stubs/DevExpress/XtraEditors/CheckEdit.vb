' Stand-in for DevExpress.XtraEditors.CheckEdit: a Windows Forms CheckBox whose EditValue is its checked state.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class CheckEdit
        Inherits CheckBox

        Private ReadOnly _properties As New RepositoryItemCheckEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties.OwnerEdit = Me
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class
End Namespace
