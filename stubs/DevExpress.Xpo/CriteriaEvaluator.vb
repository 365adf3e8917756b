' Stand-in for DevExpress XPO: evaluates criteria in memory against an object (XPLiteObject.Evaluate,
' XPCollection.Filter), reading members through the metadata, paths through references.
Imports System.Globalization
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB

Namespace DevExpress.Xpo

    Friend Module CriteriaEvaluator

        Public Function Evaluate(ByVal target As Object, ByVal criteria As CriteriaOperator) As Object
            If criteria Is Nothing Then Return True
            If TypeOf criteria Is OperandValue Then Return DirectCast(criteria, OperandValue).Value
            If TypeOf criteria Is OperandProperty Then Return ReadPath(target, DirectCast(criteria, OperandProperty).PropertyName)
            If TypeOf criteria Is AggregateOperand Then
                Dim aggregate As AggregateOperand = DirectCast(criteria, AggregateOperand)
                Dim items As IEnumerable = DirectCast(ReadPath(target, aggregate.CollectionProperty.PropertyName), IEnumerable)
                Return aggregate.Evaluate(If(items, New Object() {}), AddressOf Evaluate)
            End If
            If TypeOf criteria Is GroupOperator Then
                Dim group As GroupOperator = DirectCast(criteria, GroupOperator)
                For Each operand As CriteriaOperator In group.Operands
                    Dim result As Boolean = CriteriaParser.IsTrue(Evaluate(target, operand))
                    If group.OperatorType = GroupOperatorType.And AndAlso Not result Then Return False
                    If group.OperatorType = GroupOperatorType.Or AndAlso result Then Return True
                Next
                Return group.OperatorType = GroupOperatorType.And
            End If
            If TypeOf criteria Is UnaryOperator Then
                Dim unary As UnaryOperator = DirectCast(criteria, UnaryOperator)
                Dim value As Object = Evaluate(target, unary.Operand)
                Select Case unary.OperatorType
                    Case UnaryOperatorType.Not : Return Not CriteriaParser.IsTrue(value)
                    Case UnaryOperatorType.IsNull : Return IsNullValue(value)
                    Case Else : Return -CDec(value)
                End Select
            End If
            If TypeOf criteria Is FunctionOperator Then
                Dim func As FunctionOperator = DirectCast(criteria, FunctionOperator)
                Dim first As Object = Evaluate(target, func.Operands(0))
                If func.OperatorType <> FunctionOperatorType.IsNull Then
                    Dim text As String = If(IsNullValue(first), Nothing, first.ToString()), part As Object = Evaluate(target, func.Operands(1))
                    If text Is Nothing OrElse IsNullValue(part) Then Return False
                    If func.OperatorType = FunctionOperatorType.Contains Then Return text.Contains(part.ToString())
                    Return If(func.OperatorType = FunctionOperatorType.StartsWith, text.StartsWith(part.ToString(), StringComparison.Ordinal), text.EndsWith(part.ToString(), StringComparison.Ordinal))
                End If
                If func.Operands.Count = 1 Then Return IsNullValue(first)
                Return If(IsNullValue(first), Evaluate(target, func.Operands(1)), first)
            End If
            ' In this stub, any operator not tested above falls through to this cast, so an
            ' InOperator throws an InvalidCastException here, while XPO's own evaluator does
            ' evaluate In.
            Dim binary As BinaryOperator = DirectCast(criteria, BinaryOperator)
            Dim left As Object = Evaluate(target, binary.LeftOperand)
            Dim right As Object = Evaluate(target, binary.RightOperand)
            Select Case binary.OperatorType
                Case BinaryOperatorType.Equal : Return Compare(left, right) = 0
                Case BinaryOperatorType.NotEqual : Return Compare(left, right) <> 0
                Case BinaryOperatorType.Greater : Return Not IsNullValue(left) AndAlso Not IsNullValue(right) AndAlso Compare(left, right) > 0
                Case BinaryOperatorType.Less : Return Not IsNullValue(left) AndAlso Not IsNullValue(right) AndAlso Compare(left, right) < 0
                Case BinaryOperatorType.GreaterOrEqual : Return Not IsNullValue(left) AndAlso Not IsNullValue(right) AndAlso Compare(left, right) >= 0
                Case BinaryOperatorType.LessOrEqual : Return Not IsNullValue(left) AndAlso Not IsNullValue(right) AndAlso Compare(left, right) <= 0
            End Select
            If left Is Nothing OrElse right Is Nothing Then Return Nothing
            If binary.OperatorType = BinaryOperatorType.Plus AndAlso (TypeOf left Is String OrElse TypeOf right Is String) Then Return left.ToString() & right.ToString()
            Dim a As Decimal = Convert.ToDecimal(left, CultureInfo.InvariantCulture), b As Decimal = Convert.ToDecimal(right, CultureInfo.InvariantCulture)
            Select Case binary.OperatorType
                Case BinaryOperatorType.Plus : Return a + b
                Case BinaryOperatorType.Minus : Return a - b
                Case BinaryOperatorType.Multiply : Return a * b
                Case BinaryOperatorType.Divide : Return a / b
                Case Else : Return a Mod b
            End Select
        End Function

        Private Function IsNullValue(ByVal value As Object) As Boolean
            Return value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is Date AndAlso CDate(value) = Date.MinValue)
        End Function

        ''' <summary>A member's value, through references for a dotted path; an alias evaluates its expression.</summary>
        Public Function ReadPath(ByVal target As Object, ByVal path As String) As Object
            For Each name As String In path.Split("."c)
                If target Is Nothing Then Return Nothing
                Dim persistent As PersistentBase = TryCast(target, PersistentBase)
                If persistent IsNot Nothing Then
                    Dim member As Metadata.XPMemberInfo = persistent.ClassInfo.FindMember(name)
                    If member IsNot Nothing AndAlso member.IsAlias Then
                        target = Evaluate(persistent, member.AliasCriteria)
                        Continue For
                    End If
                End If
                Dim prop As ComponentModel.PropertyDescriptor = ComponentModel.TypeDescriptor.GetProperties(target).Find(name, True)
                If prop IsNot Nothing Then
                    target = prop.GetValue(target)
                ElseIf persistent IsNot Nothing Then
                    target = persistent.ClassInfo.GetMember(name).GetValue(target)
                Else
                    Throw New ArgumentException("No member " & name & " in " & target.GetType().Name)
                End If
            Next
            Return target
        End Function

        ''' <summary>Compares two values, the second taken to the first's type (a reference compares by key).</summary>
        Public Function Compare(ByVal left As Object, ByVal right As Object) As Integer
            If IsNullValue(left) AndAlso IsNullValue(right) Then Return 0
            If IsNullValue(left) Then Return -1
            If IsNullValue(right) Then Return 1
            If TypeOf left Is PersistentBase Then left = KeyOf(DirectCast(left, PersistentBase))
            If TypeOf right Is PersistentBase Then right = KeyOf(DirectCast(right, PersistentBase))
            If TypeOf left Is String AndAlso Not TypeOf right Is String Then Return -Compare(right, left)
            right = Coerce(right, left.GetType())
            If TypeOf left Is String Then Return String.Compare(CStr(left), CStr(right), StringComparison.OrdinalIgnoreCase)
            If IsNumber(left) Then Return Convert.ToDecimal(left, CultureInfo.InvariantCulture).CompareTo(Convert.ToDecimal(right, CultureInfo.InvariantCulture))
            Return Comparer.Default.Compare(left, right)
        End Function

        Private Function KeyOf(ByVal target As PersistentBase) As Object
            Return target.ClassInfo.KeyProperty.GetValue(target)
        End Function

        Private Function IsNumber(ByVal value As Object) As Boolean
            Return TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Byte
        End Function
    End Module
End Namespace
