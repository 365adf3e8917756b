' Stand-in for DevExpress.XtraEditors.CheckEdit: a Windows Forms CheckBox whose EditValue is Properties.ValueChecked or
' ValueUnchecked as it is checked or not; a value it is given (an empty field's) stands until the check changes.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class CheckEdit
        Inherits CheckBox
        Implements BaseEdit

        Private ReadOnly _properties As New RepositoryItemCheckEdit
        Private _given As Object
        Private _keepsGiven As Boolean
        Private _giving As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties.OwnerEdit = Me
        End Sub

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public Property MenuManager As Object
        Public Property AutoSizeInLayoutControl As Boolean

        Public Event EditValueChanging As Controls.ChangingEventHandler

        Public Property ErrorText As String
            Get
                Return GetErrorText(Me)
            End Get
            Set(ByVal value As String)
                SetErrorText(Me, value)
            End Set
        End Property

        Public Function DoValidate() As Boolean
            Dim e As New System.ComponentModel.CancelEventArgs
            OnValidating(e)
            If Not e.Cancel Then OnValidated(EventArgs.Empty)
            Return Not e.Cancel
        End Function

        ' A click asks the EditValueChanging handlers first; one of them may cancel the change.
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Dim args As New Controls.ChangingEventArgs(EditValue, If(Checked, Properties.ValueUnchecked, Properties.ValueChecked))
            RaiseEvent EditValueChanging(Me, args)
            If Not args.Cancel Then MyBase.OnClick(e)
        End Sub
        Public Property SuperTip As SuperToolTip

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
                If _keepsGiven Then Return _given
                Return If(Checked, Properties.ValueChecked, Properties.ValueUnchecked)
            End Get
            Set(ByVal value As Object)
                _given = value
                _keepsGiven = True
                _giving = True
                Try
                    Checked = Not IsEmpty(value) AndAlso (Object.Equals(value, Properties.ValueChecked) OrElse (TypeOf value Is Boolean AndAlso CBool(value) AndAlso TypeOf Properties.ValueChecked Is Boolean))
                Finally
                    _giving = False
                End Try
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Not _giving Then _keepsGiven = False
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, e)
            Properties.RaiseEditValueChanged(Me, e)
            Properties.RaiseCheckedChanged(Me, e)
        End Sub
    End Class
End Namespace
