' Stand-in for DevExpress.XtraEditors.DateEdit and TimeEdit: Windows Forms DateTimePickers whose EditValue is the date
' (or time) they show; an empty EditValue shows an empty box.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class DateEdit
        Inherits DateTimePicker
        Implements BaseEdit

        Private _editValue As Object
        Private _updating As Boolean
        Private ReadOnly _properties As RepositoryItemDateEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateProperties()
            _properties.OwnerEdit = Me
            ShowValue()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemDateEdit
            Return New RepositoryItemDateEdit()
        End Function

        Protected Overridable ReadOnly Property ShownFormat As DateTimePickerFormat
            Get
                Return DateTimePickerFormat.Short
            End Get
        End Property

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As IStyleController
        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                ShowValue()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' The date shown (DateTime.MinValue when empty).
        Public Property DateTime As DateTime
            Get
                Return If(TypeOf _editValue Is DateTime, CType(_editValue, DateTime), DateTime.MinValue)
            End Get
            Set(ByVal value As DateTime)
                EditValue = value
            End Set
        End Property

        Private Sub ShowValue()
            _updating = True
            Try
                If TypeOf _editValue Is DateTime AndAlso CType(_editValue, DateTime) >= MinDate AndAlso CType(_editValue, DateTime) <= MaxDate Then
                    Value = CType(_editValue, DateTime)
                    Format = ShownFormat
                Else
                    Format = DateTimePickerFormat.Custom
                    CustomFormat = " "
                End If
            Finally
                _updating = False
            End Try
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            If _updating Then Return
            Format = ShownFormat
            _editValue = Value
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    Public Class TimeEdit
        Inherits DateEdit

        Public Sub New()
            ShowUpDown = True
        End Sub

        Protected Overrides ReadOnly Property ShownFormat As DateTimePickerFormat
            Get
                Return DateTimePickerFormat.Time
            End Get
        End Property

        Public Property Time As DateTime
            Get
                Return DateTime
            End Get
            Set(ByVal value As DateTime)
                DateTime = value
            End Set
        End Property
    End Class
End Namespace
