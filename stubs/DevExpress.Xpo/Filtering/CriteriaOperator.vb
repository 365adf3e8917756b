' Stand-in for DevExpress.Data.Filtering: the criteria operators the program builds and parses.
Namespace DevExpress.Data.Filtering

    Public MustInherit Class CriteriaOperator

        Public Shared Function Parse(ByVal criteria As String, ByVal ParamArray parameters() As Object) As CriteriaOperator
            If criteria Is Nothing OrElse criteria.Trim() = String.Empty Then Return Nothing
            Return New CriteriaParser(criteria, parameters).ParseAll()
        End Function

        Public Overloads Shared Function ToString(ByVal criteria As CriteriaOperator) As String
            If criteria Is Nothing Then Return String.Empty
            Return criteria.ToString()
        End Function

        ''' <summary>Property = value, as in Phone.Fields.Client = someClient.</summary>
        Public Shared Operator =(ByVal left As CriteriaOperator, ByVal right As Object) As BinaryOperator
            Return New BinaryOperator(left, If(TryCast(right, CriteriaOperator), New OperandValue(right)), BinaryOperatorType.Equal)
        End Operator

        Public Shared Operator <>(ByVal left As CriteriaOperator, ByVal right As Object) As BinaryOperator
            Return New BinaryOperator(left, If(TryCast(right, CriteriaOperator), New OperandValue(right)), BinaryOperatorType.NotEqual)
        End Operator

        ''' <summary>
        ''' In this stub a GUID or a date becomes a quoted string, whereas the DevExpress criteria
        ''' language writes a GUID between braces and a date between # signs.
        ''' </summary>
        Protected Shared Function Quote(ByVal value As Object) As String
            If value Is Nothing Then Return "Null"
            If TypeOf value Is String OrElse TypeOf value Is Guid Then Return "'" & value.ToString().Replace("'", "''") & "'"
            If TypeOf value Is Date Then Return "'" & CDate(value).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
            If TypeOf value Is Boolean Then Return If(CBool(value), "True", "False")
            Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class OperandProperty
        Inherits CriteriaOperator

        Public Property PropertyName As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            Me.PropertyName = propertyName
        End Sub

        Public Overrides Function ToString() As String
            Return "[" & PropertyName & "]"
        End Function
    End Class

    Public Class OperandValue
        Inherits CriteriaOperator

        Public Property Value As Object

        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Quote(Value)
        End Function
    End Class

    ''' <summary>
    ''' This stub's enum has no Like and no bitwise operators, which XPO's BinaryOperatorType has.
    ''' </summary>
    Public Enum BinaryOperatorType
        Equal
        NotEqual
        Greater
        Less
        LessOrEqual
        GreaterOrEqual
        Plus
        Minus
        Multiply
        Divide
        Modulo
    End Enum

    Public Class BinaryOperator
        Inherits CriteriaOperator

        Private Shared ReadOnly Symbols() As String = {"=", "<>", ">", "<", "<=", ">=", "+", "-", "*", "/", "%"}

        Public Property LeftOperand As CriteriaOperator
        Public Property RightOperand As CriteriaOperator
        Public Property OperatorType As BinaryOperatorType

        Public Sub New(ByVal left As CriteriaOperator, ByVal right As CriteriaOperator, ByVal type As BinaryOperatorType)
            LeftOperand = left
            RightOperand = right
            OperatorType = type
        End Sub

        Public Sub New(ByVal propertyName As String, ByVal value As Object, ByVal type As BinaryOperatorType)
            Me.New(New OperandProperty(propertyName), New OperandValue(value), type)
        End Sub

        Public Sub New(ByVal propertyName As String, ByVal value As Object)
            Me.New(propertyName, value, BinaryOperatorType.Equal)
        End Sub

        Public Overrides Function ToString() As String
            Return "(" & LeftOperand.ToString() & " " & Symbols(OperatorType) & " " & RightOperand.ToString() & ")"
        End Function
    End Class

    ''' <summary>A value that is one of a list, as in New InOperator("AppointmentGUID", keys).</summary>
    Public Class InOperator
        Inherits CriteriaOperator

        Public Property LeftOperand As CriteriaOperator
        Public ReadOnly Property Operands As New List(Of CriteriaOperator)

        Public Sub New(ByVal propertyName As String, ByVal values As IEnumerable)
            LeftOperand = New OperandProperty(propertyName)
            For Each value As Object In values
                Operands.Add(New OperandValue(value))
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return LeftOperand.ToString() & " In (" & String.Join(", ", Operands) & ")"
        End Function
    End Class

    Public Enum GroupOperatorType
        [And]
        [Or]
    End Enum

    Public Class GroupOperator
        Inherits CriteriaOperator

        Public ReadOnly Property Operands As New List(Of CriteriaOperator)
        Public Property OperatorType As GroupOperatorType

        Public Sub New(ByVal type As GroupOperatorType, ByVal ParamArray operands() As CriteriaOperator)
            OperatorType = type
            For Each operand As CriteriaOperator In operands
                If operand IsNot Nothing Then Me.Operands.Add(operand)
            Next
        End Sub

        Public Sub New(ByVal ParamArray operands() As CriteriaOperator)
            Me.New(GroupOperatorType.And, operands)
        End Sub

        Public Overrides Function ToString() As String
            Dim parts As New List(Of String)
            For Each operand As CriteriaOperator In Operands
                parts.Add(operand.ToString())
            Next
            Return "(" & String.Join(If(OperatorType = GroupOperatorType.And, " And ", " Or "), parts) & ")"
        End Function
    End Class

    Public Enum UnaryOperatorType
        [Not]
        IsNull
        Minus
    End Enum

    Public Class UnaryOperator
        Inherits CriteriaOperator

        Public Property Operand As CriteriaOperator
        Public Property OperatorType As UnaryOperatorType

        Public Sub New(ByVal type As UnaryOperatorType, ByVal operand As CriteriaOperator)
            OperatorType = type
            Me.Operand = operand
        End Sub

        Public Overrides Function ToString() As String
            Select Case OperatorType
                Case UnaryOperatorType.Not : Return "Not " & Operand.ToString()
                Case UnaryOperatorType.IsNull : Return Operand.ToString() & " Is Null"
                Case Else : Return "-" & Operand.ToString()
            End Select
        End Function
    End Class

    ''' <summary>
    ''' This stub's enum has only these four functions, whereas XPO's FunctionOperatorType has many
    ''' more, such as Iif, Upper, Len and Custom.
    ''' </summary>
    Public Enum FunctionOperatorType
        IsNull
        Contains
        StartsWith
        EndsWith
    End Enum

    ''' <summary>IsNull(x) tests x for null; IsNull(x, y) gives y where x is null; Contains, StartsWith and EndsWith(text, part) test a text.</summary>
    Public Class FunctionOperator
        Inherits CriteriaOperator

        Public ReadOnly Property Operands As New List(Of CriteriaOperator)
        Public Property OperatorType As FunctionOperatorType

        Public Sub New(ByVal type As FunctionOperatorType, ByVal ParamArray operands() As CriteriaOperator)
            OperatorType = type
            Me.Operands.AddRange(operands)
        End Sub

        Public Overrides Function ToString() As String
            Dim parts As New List(Of String)
            For Each operand As CriteriaOperator In Operands
                parts.Add(operand.ToString())
            Next
            Return OperatorType.ToString() & "(" & String.Join(", ", parts) & ")"
        End Function
    End Class

    Public Enum Aggregate
        Exists
        Count
        Max
        Min
        Avg
        Sum
    End Enum

    ''' <summary>An aggregate over a collection property of an object, evaluated by XPLiteObject.Evaluate.</summary>
    Public Class AggregateOperand
        Inherits CriteriaOperator

        Public Property CollectionProperty As OperandProperty
        Public Property AggregatedExpression As CriteriaOperator
        Public Property AggregateType As Aggregate
        Public Property Condition As CriteriaOperator

        Public Sub New(ByVal collectionProperty As String, ByVal aggregatedExpression As String, ByVal aggregateType As Aggregate, Optional ByVal condition As CriteriaOperator = Nothing)
            Me.CollectionProperty = New OperandProperty(collectionProperty)
            Me.AggregatedExpression = Parse(aggregatedExpression)
            Me.AggregateType = aggregateType
            Me.Condition = condition
        End Sub

        Public Sub New(ByVal collectionProperty As String, ByVal aggregateType As Aggregate, ByVal condition As CriteriaOperator)
            Me.New(collectionProperty, Nothing, aggregateType, condition)
        End Sub

        Public Sub New(ByVal collectionProperty As String, ByVal aggregateType As Aggregate)
            Me.New(collectionProperty, Nothing, aggregateType, Nothing)
        End Sub

        ''' <summary>Aggregates the items (objects whose members the evaluator reads) that meet the condition.</summary>
        Public Function Evaluate(ByVal items As IEnumerable, ByVal evaluator As Func(Of Object, CriteriaOperator, Object)) As Object
            Dim count As Integer = 0
            Dim result As Object = Nothing
            For Each item As Object In items
                If Condition IsNot Nothing AndAlso Not CriteriaParser.IsTrue(evaluator(item, Condition)) Then Continue For
                count += 1
                If AggregateType = Aggregate.Count OrElse AggregateType = Aggregate.Exists Then Continue For
                Dim value As Object = evaluator(item, AggregatedExpression)
                If value Is Nothing Then Continue For
                Select Case AggregateType
                    Case Aggregate.Sum, Aggregate.Avg
                        result = If(result Is Nothing, CDec(value), CDec(result) + CDec(value))
                    Case Aggregate.Min
                        If result Is Nothing OrElse Comparer.Default.Compare(value, result) < 0 Then result = value
                    Case Aggregate.Max
                        If result Is Nothing OrElse Comparer.Default.Compare(value, result) > 0 Then result = value
                End Select
            Next
            Select Case AggregateType
                Case Aggregate.Count : Return count
                Case Aggregate.Exists : Return count > 0
                Case Aggregate.Avg : Return If(result Is Nothing OrElse count = 0, Nothing, CDec(result) / count)
                Case Else : Return result
            End Select
        End Function

        Public Overrides Function ToString() As String
            Return CollectionProperty.ToString() & "[" & If(Condition Is Nothing, "", Condition.ToString()) & "]." & AggregateType.ToString() & "(" & If(AggregatedExpression Is Nothing, "", AggregatedExpression.ToString()) & ")"
        End Function
    End Class
End Namespace
