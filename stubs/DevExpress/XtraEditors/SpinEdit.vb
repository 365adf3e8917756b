' Stand-in for DevExpress.XtraEditors.SpinEdit and CalcEdit: TextEdits whose EditValue is a Decimal, kept within
' Properties.MinValue and MaxValue (both 0 means no limit); the Up and Down keys step it by Properties.Increment.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class SpinEdit
        Inherits TextEdit

        Public Event ValueChanged As EventHandler

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemSpinEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Return If(IsEmpty(EditValue), 0D, Convert.ToDecimal(EditValue))
            End Get
            Set(ByVal v As Decimal)
                EditValue = Limit(v)
            End Set
        End Property

        Private Function Limit(ByVal v As Decimal) As Decimal
            If Properties.MinValue = 0D AndAlso Properties.MaxValue = 0D Then Return v
            Return Math.Min(Properties.MaxValue, Math.Max(Properties.MinValue, v))
        End Function

        Protected Overrides Function ParseEditText(ByVal text As String) As Object
            Dim v As Decimal
            If Decimal.TryParse(text, v) Then Return v
            Return Nothing
        End Function

        Protected Overrides Function FormatEditValue(ByVal value As Object) As String
            If IsEmpty(value) OrElse Properties.DisplayFormat.FormatString <> "" Then Return MyBase.FormatEditValue(value)
            Return If(Properties.IsFloatValue, Convert.ToDecimal(value).ToString(), Math.Round(Convert.ToDecimal(value)).ToString("0"))
        End Function

        Protected Overrides Sub OnEditValueChanged(ByVal e As EventArgs)
            MyBase.OnEditValueChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                Value += If(e.KeyCode = Keys.Up, Properties.Increment, -Properties.Increment)
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            If Not IsEmpty(EditValue) Then Value = Value
        End Sub
    End Class

    ''' <summary>
    ''' DevExpress's CalcEdit is a popup editor that drops down a calculator; this one is a SpinEdit
    ''' with no calculator, so its Up and Down keys step the value by Properties.Increment and
    ''' Properties.MinValue and MaxValue bound it.
    ''' </summary>
    Public Class CalcEdit
        Inherits SpinEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemCalcEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCalcEdit)
            End Get
        End Property
    End Class
End Namespace
