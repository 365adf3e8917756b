' Stand-in for DevExpress.XtraEditors.DateEdit and TimeEdit: a DateEdit is a Windows Forms DateTimePicker whose EditValue
' is the date it shows (an empty EditValue shows an empty box), and a date typed in it is taken as the focus leaves it or
' on Enter; a TimeEdit is a text box a time is typed in.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class DateEdit
        Inherits DateTimePicker
        Implements BaseEdit

        Private _editValue As Object
        Private _updating As Boolean
        Private _typed As String
        Private ReadOnly _properties As RepositoryItemDateEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateProperties()
            _properties.OwnerEdit = Me
            ' Mono's drop-down calendar draws its days at 8pt only.
            CalendarFont = New System.Drawing.Font(CalendarFont.FontFamily, 8.0F)
            ShowValue()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemDateEdit
            Return New RepositoryItemDateEdit()
        End Function

        ' The culture's short date, given as a custom format: the picker's format stays Custom, so typing only changes the text.
        Protected Overridable ReadOnly Property ShownFormat As String
            Get
                Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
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
                    CustomFormat = ShownFormat
                Else
                    CustomFormat = " "
                End If
                Format = DateTimePickerFormat.Custom
            Finally
                _updating = False
            End Try
        End Sub

        ' An empty box takes the day picked in its calendar, also when that is the day it held hidden.
        Protected Overrides Sub OnCloseUp(ByVal e As EventArgs)
            MyBase.OnCloseUp(e)
            If Not TypeOf _editValue Is DateTime AndAlso Not _updating Then OnValueChanged(e)
        End Sub

        ' Digits and separators typed are shown as typed (the picker's own keys change only a clicked part of the date);
        ' text that reads as a date in the culture's format becomes the EditValue, other text gives the date back.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) OrElse Char.IsPunctuation(e.KeyChar) OrElse e.KeyChar = ControlChars.Back Then
                Dim typed As String = If(_typed, "")
                If e.KeyChar = ControlChars.Back Then typed = typed.Substring(0, Math.Max(0, typed.Length - 1)) Else typed &= e.KeyChar
                _typed = typed
                CustomFormat = If(_typed = "", " ", _typed)
                Invalidate()
                e.Handled = True
            Else
                MyBase.OnKeyPress(e)
            End If
        End Sub

        Private Sub TakeTyped()
            If _typed Is Nothing Then Return
            Dim typed As DateTime
            Dim text As String = _typed
            _typed = Nothing
            ShowValue()
            If DateTime.TryParse(text, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, typed) Then EditValue = typed.Date
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            TakeTyped()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter Then TakeTyped()
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            If _updating Then Return
            CustomFormat = ShownFormat
            _editValue = Value
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ' A time is typed as text: the box shows the EditValue (a date's time of day, or a time span) in the editor's format,
    ' and text that reads as a time sets that time (on the value's day) as the focus leaves the box or on Enter.
    Public Class TimeEdit
        Inherits TextEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTimeEdit()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property

        Public Property Time As DateTime
            Get
                Return TimeOf(EditValue)
            End Get
            Set(ByVal value As DateTime)
                EditValue = value
            End Set
        End Property

        Private Shared Function TimeOf(ByVal value As Object) As DateTime
            If TypeOf value Is DateTime Then Return CType(value, DateTime)
            If TypeOf value Is TimeSpan Then Return DateTime.MinValue.Add(CType(value, TimeSpan))
            Return DateTime.MinValue
        End Function

        Protected Overrides Function FormatEditValue(ByVal value As Object) As String
            If IsEmpty(value) Then Return ""
            Dim format As String = If(Properties.Mask.UseMaskAsDisplayFormat AndAlso Properties.Mask.EditMask <> "", Properties.Mask.EditMask, Properties.DisplayFormat.FormatString)
            Return TimeOf(value).ToString(If(format = "", "t", format))
        End Function

        Protected Overrides ReadOnly Property CommitsOnLeave As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function ParseEditText(ByVal text As String) As Object
            Dim typed As DateTime
            If DateTime.TryParse(text, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.NoCurrentDateDefault, typed) Then Return Time.Date.Add(typed.TimeOfDay)
            Return EditValue
        End Function
    End Class
End Namespace
