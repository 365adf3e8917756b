' Stand-in for DevExpress.XtraEditors.HyperLinkEdit: a Windows Forms LinkLabel showing its caption (or its EditValue); a click raises OpenLink and then opens the link.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' No text can be typed into this stub, which is a LinkLabel, whereas the DevExpress editor is
    ''' a text editor.
    ''' </summary>
    Public Class HyperLinkEdit
        Inherits LinkLabel
        Implements BaseEdit

        Private _editValue As Object

        Public Event EditValueChanged As EventHandler
        Public Event OpenLink As OpenLinkEventHandler
        ''' <summary>
        ''' This stub never raises ButtonClick because it shows no editor buttons, whereas
        ''' DevExpress raises it when one of its buttons is clicked.
        ''' </summary>
        Public Event ButtonClick As ButtonPressedEventHandler

        Private _properties As New RepositoryItemHyperLinkEdit

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return _properties
            End Get
        End Property

        ' A bar's editor takes its repository item as its own properties.
        Friend Sub UseProperties(ByVal item As RepositoryItemHyperLinkEdit)
            _properties = item
            ShowCaption()
        End Sub
        Public Property StyleController As IStyleController

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                ShowCaption()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ShowCaption()
            Text = If(String.IsNullOrEmpty(Properties.Caption), If(_editValue Is Nothing, "", _editValue.ToString()), Properties.Caption)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            ShowCaption()
            MyBase.OnHandleCreated(e)
        End Sub

        Protected Overrides Sub OnLinkClicked(ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            Dim args As New OpenLinkEventArgs(_editValue)
            RaiseEvent OpenLink(Me, args)
            Properties.RaiseOpenLink(Me, args)
            If Not args.Handled AndAlso args.EditValue IsNot Nothing Then Process.Start(args.EditValue.ToString())
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Delegate Sub OpenLinkEventHandler(ByVal sender As Object, ByVal e As OpenLinkEventArgs)

    Public Class OpenLinkEventArgs
        Inherits EventArgs

        Public Sub New(ByVal editValue As Object)
            Me.EditValue = editValue
        End Sub

        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class
End Namespace
