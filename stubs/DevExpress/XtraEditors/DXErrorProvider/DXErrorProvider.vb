' Stand-in for DevExpress.XtraEditors.DXErrorProvider: DXErrorProvider is a Windows Forms ErrorProvider that remembers
' which controls have errors; DXValidationProvider checks the rules set on controls against their EditValue and shows
' the broken ones' texts.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Enum ErrorType
        [Default]
        None
        Information
        Warning
        Critical
        User1
        User2
        User3
        User4
        User5
        User6
        User7
        User8
        User9
    End Enum

    Public Class DXErrorProvider
        Inherits ErrorProvider

        Private ReadOnly _types As New Dictionary(Of Control, ErrorType)
        Private ReadOnly _errors As New Dictionary(Of Control, String)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Shadows Sub SetError(ByVal control As Control, ByVal text As String)
            SetError(control, text, ErrorType.Default)
        End Sub

        Public Shadows Sub SetError(ByVal control As Control, ByVal text As String, ByVal type As ErrorType)
            _types(control) = type
            If String.IsNullOrEmpty(text) OrElse type = ErrorType.None Then _errors.Remove(control) Else _errors(control) = text
            ' Errors are drawn by the Windows Forms ErrorProvider this stub inherits, so every
            ' ErrorType but None shows the same icon, unlike DevExpress, which shows a different
            ' icon for each error type.
            MyBase.SetError(control, If(type = ErrorType.None, "", text))
        End Sub

        Public Sub SetErrorType(ByVal control As Control, ByVal type As ErrorType)
            SetError(control, GetError(control), type)
        End Sub

        Public ReadOnly Property HasErrors As Boolean
            Get
                Return _errors.Count > 0
            End Get
        End Property

        Public Sub ClearErrors()
            For Each control As Control In _errors.Keys.ToList()
                SetError(control, "")
            Next
        End Sub
    End Class

    Public Enum ValidationMode
        [Default]
        Auto
        Manual
    End Enum

    Public Enum ConditionOperator
        None
        Equals
        NotEquals
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        BeginsWith
        EndsWith
        Contains
        NotContains
        [Like]
        NotLike
        IsBlank
        IsNotBlank
        AnyOf
        NotAnyOf
    End Enum

    Public Enum CompareControlOperator
        None
        Equals
        NotEquals
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
    End Enum

    Public MustInherit Class ValidationRuleBase
        Public Property ErrorText As String = ""
        Public Property ErrorType As ErrorType = ErrorType.Critical

        Public MustOverride Function Validate(ByVal control As Control, ByVal value As Object) As Boolean

        ' The value an editor holds: its EditValue, or its Text when it has none.
        Friend Shared Function ValueOf(ByVal control As Control) As Object
            Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(control).Find("EditValue", False)
            Return If(prop Is Nothing, control.Text, prop.GetValue(control))
        End Function

        Friend Shared Function IsBlank(ByVal value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value) OrElse value.ToString().Trim() = ""
        End Function

        ' Compares numbers as numbers and everything else as text.
        Friend Shared Function Compare(ByVal a As Object, ByVal b As Object) As Integer
            Dim x, y As Decimal
            If Not IsBlank(a) AndAlso Not IsBlank(b) AndAlso Decimal.TryParse(a.ToString(), x) AndAlso Decimal.TryParse(b.ToString(), y) Then Return x.CompareTo(y)
            If TypeOf a Is DateTime AndAlso TypeOf b Is DateTime Then Return CDate(a).CompareTo(CDate(b))
            Return String.Compare(If(IsBlank(a), "", a.ToString()), If(IsBlank(b), "", b.ToString()), StringComparison.CurrentCulture)
        End Function
    End Class

    Public Class ConditionValidationRule
        Inherits ValidationRuleBase

        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property CaseSensitive As Boolean

        Public Overrides Function Validate(ByVal control As Control, ByVal value As Object) As Boolean
            Dim text As String = If(IsBlank(value), "", value.ToString())
            Dim text1 As String = If(IsBlank(Value1), "", Value1.ToString())
            If Not CaseSensitive Then text = text.ToLowerInvariant() : text1 = text1.ToLowerInvariant()
            Select Case ConditionOperator
                Case ConditionOperator.Equals : Return Compare(value, Value1) = 0
                Case ConditionOperator.NotEquals : Return Compare(value, Value1) <> 0
                Case ConditionOperator.Between : Return Compare(value, Value1) >= 0 AndAlso Compare(value, Value2) <= 0
                Case ConditionOperator.NotBetween : Return Compare(value, Value1) < 0 OrElse Compare(value, Value2) > 0
                Case ConditionOperator.Less : Return Compare(value, Value1) < 0
                Case ConditionOperator.Greater : Return Compare(value, Value1) > 0
                Case ConditionOperator.GreaterOrEqual : Return Compare(value, Value1) >= 0
                Case ConditionOperator.LessOrEqual : Return Compare(value, Value1) <= 0
                Case ConditionOperator.BeginsWith : Return text.StartsWith(text1)
                Case ConditionOperator.EndsWith : Return text.EndsWith(text1)
                Case ConditionOperator.Contains : Return text.Contains(text1)
                Case ConditionOperator.NotContains : Return Not text.Contains(text1)
                Case ConditionOperator.Like : Return text Like text1
                Case ConditionOperator.NotLike : Return Not text Like text1
                Case ConditionOperator.IsBlank : Return IsBlank(value)
                Case ConditionOperator.IsNotBlank : Return Not IsBlank(value)
                ' AnyOf and NotAnyOf land here and pass every value in this stub, unlike
                ' DevExpress, where they test the value against the rule's list of values.
                Case Else : Return True
            End Select
        End Function
    End Class

    Public Class CompareAgainstControlValidationRule
        Inherits ValidationRuleBase

        Public Property Control As Control
        Public Property CompareControlOperator As CompareControlOperator

        Public Overrides Function Validate(ByVal control As Control, ByVal value As Object) As Boolean
            If Me.Control Is Nothing Then Return True
            Dim c As Integer = Compare(value, ValueOf(Me.Control))
            Select Case CompareControlOperator
                Case CompareControlOperator.Equals : Return c = 0
                Case CompareControlOperator.NotEquals : Return c <> 0
                Case CompareControlOperator.Less : Return c < 0
                Case CompareControlOperator.Greater : Return c > 0
                Case CompareControlOperator.GreaterOrEqual : Return c >= 0
                Case CompareControlOperator.LessOrEqual : Return c <= 0
                Case Else : Return True
            End Select
        End Function
    End Class

    Public Class DXValidationProvider
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _rules As New Dictionary(Of Control, ValidationRuleBase)
        Private ReadOnly _errors As New DXErrorProvider

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ValidationMode As ValidationMode

        Public Sub SetValidationRule(ByVal control As Control, ByVal rule As ValidationRuleBase)
            If rule Is Nothing Then
                _rules.Remove(control)
                RemoveControlError(control)
                Return
            End If
            If Not _rules.ContainsKey(control) Then AddHandler control.Validated, Sub(s, e) If ValidationMode = ValidationMode.Auto Then Validate(control)
            _rules(control) = rule
        End Sub

        Private Function GetValidationRule(ByVal control As Control) As ValidationRuleBase
            Return If(_rules.ContainsKey(control), _rules(control), Nothing)
        End Function

        Public Function Validate() As Boolean
            Dim valid As Boolean = True
            For Each control As Control In _rules.Keys.ToList()
                valid = Validate(control) AndAlso valid
            Next
            Return valid
        End Function

        Public Function Validate(ByVal control As Control) As Boolean
            Dim rule As ValidationRuleBase = GetValidationRule(control)
            If rule Is Nothing OrElse rule.Validate(control, ValidationRuleBase.ValueOf(control)) Then
                RemoveControlError(control)
                Return True
            End If
            _errors.SetError(control, rule.ErrorText, rule.ErrorType)
            Return False
        End Function

        Private Sub RemoveControlError(ByVal control As Control)
            _errors.SetError(control, "")
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
