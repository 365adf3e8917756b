' Stand-in for DevExpress.Data.Filtering: reads the criteria language the program writes (comparisons,
' And/Or/Not, Is Null, IsNull(), ? parameters, literals, [dotted].[paths], + - * /).
Imports System.Globalization

Namespace DevExpress.Data.Filtering

    Friend NotInheritable Class CriteriaParser
        Private ReadOnly _tokens As New List(Of String)
        Private ReadOnly _parameters() As Object
        Private _position As Integer
        Private _parameterIndex As Integer

        Public Sub New(ByVal text As String, ByVal parameters() As Object)
            _parameters = If(parameters, New Object() {})
            Tokenize(text)
        End Sub

        Friend Shared Function IsTrue(ByVal value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Return Convert.ToDecimal(value, CultureInfo.InvariantCulture) <> 0
        End Function

        Private Sub Tokenize(ByVal text As String)
            Dim i As Integer = 0
            While i < text.Length
                Dim c As Char = text(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c Then
                    Dim sb As New Text.StringBuilder("'")
                    i += 1
                    While i < text.Length
                        If text(i) = "'"c Then
                            If i + 1 < text.Length AndAlso text(i + 1) = "'"c Then
                                sb.Append("'"c)
                                i += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(text(i))
                        i += 1
                    End While
                    i += 1
                    _tokens.Add(sb.ToString())
                ElseIf c = "["c OrElse Char.IsLetter(c) OrElse c = "_"c Then
                    ' A property path: names, bracketed or not, joined by dots.
                    Dim sb As New Text.StringBuilder()
                    Do
                        If i < text.Length AndAlso text(i) = "["c Then
                            Dim close As Integer = text.IndexOf("]"c, i)
                            sb.Append(text.Substring(i + 1, close - i - 1))
                            i = close + 1
                        Else
                            While i < text.Length AndAlso (Char.IsLetterOrDigit(text(i)) OrElse text(i) = "_"c)
                                sb.Append(text(i))
                                i += 1
                            End While
                        End If
                        If i + 1 < text.Length AndAlso text(i) = "."c AndAlso (text(i + 1) = "["c OrElse Char.IsLetter(text(i + 1)) OrElse text(i + 1) = "_"c) Then
                            sb.Append("."c)
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    ' A bracket right after a path, with no dot between, starts a new path token,
                    ' so the aggregate form [Collection][Condition].Count() that DevExpress
                    ' accepts ends in the FormatException of ParseAll here.
                    _tokens.Add(If(c = "["c, "[", "") & sb.ToString())
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < text.Length AndAlso Char.IsDigit(text(i + 1))) Then
                    Dim start As Integer = i
                    While i < text.Length AndAlso (Char.IsDigit(text(i)) OrElse text(i) = "."c)
                        i += 1
                    End While
                    _tokens.Add(text.Substring(start, i - start))
                Else
                    Dim two As String = If(i + 1 < text.Length, text.Substring(i, 2), "")
                    If two = "<>" OrElse two = ">=" OrElse two = "<=" OrElse two = "!=" OrElse two = "==" Then
                        _tokens.Add(two)
                        i += 2
                    Else
                        ' Any other character becomes a one-character token, so the # that opens a
                        ' DevExpress date literal reaches ParsePrimary as a property named #,
                        ' where DevExpress reads a DateTime between two #.
                        _tokens.Add(c.ToString())
                        i += 1
                    End If
                End If
            End While
        End Sub

        Private Function Peek() As String
            Return If(_position < _tokens.Count, _tokens(_position), Nothing)
        End Function

        Private Function PeekIs(ByVal word As String) As Boolean
            Return String.Equals(Peek(), word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function NextToken() As String
            Dim token As String = Peek()
            If token Is Nothing Then Throw New FormatException("Unexpected end of criteria")
            _position += 1
            Return token
        End Function

        Private Sub Expect(ByVal word As String)
            Dim token As String = NextToken()
            If Not String.Equals(token, word, StringComparison.OrdinalIgnoreCase) Then Throw New FormatException("Expected " & word & " but found " & token)
        End Sub

        Public Function ParseAll() As CriteriaOperator
            Dim result As CriteriaOperator = ParseOr()
            If Peek() IsNot Nothing Then Throw New FormatException("Unexpected " & Peek())
            Return result
        End Function

        Private Function ParseOr() As CriteriaOperator
            Dim left As CriteriaOperator = ParseAnd()
            While PeekIs("Or") OrElse PeekIs("||")
                NextToken()
                left = New GroupOperator(GroupOperatorType.Or, left, ParseAnd())
            End While
            Return left
        End Function

        Private Function ParseAnd() As CriteriaOperator
            Dim left As CriteriaOperator = ParseNot()
            While PeekIs("And") OrElse PeekIs("&&")
                NextToken()
                left = New GroupOperator(GroupOperatorType.And, left, ParseNot())
            End While
            Return left
        End Function

        Private Function ParseNot() As CriteriaOperator
            If PeekIs("Not") OrElse PeekIs("!") Then
                NextToken()
                Return New UnaryOperator(UnaryOperatorType.Not, ParseNot())
            End If
            Return ParseComparison()
        End Function

        Private Function ParseComparison() As CriteriaOperator
            Dim left As CriteriaOperator = ParseAdditive()
            If PeekIs("Is") Then
                NextToken()
                Dim negate As Boolean = PeekIs("Not")
                If negate Then NextToken()
                Expect("Null")
                Dim test As CriteriaOperator = New UnaryOperator(UnaryOperatorType.IsNull, left)
                Return If(negate, New UnaryOperator(UnaryOperatorType.Not, test), test)
            End If
            Dim type As BinaryOperatorType
            Select Case Peek()
                Case "=", "==" : type = BinaryOperatorType.Equal
                Case "<>", "!=" : type = BinaryOperatorType.NotEqual
                Case ">" : type = BinaryOperatorType.Greater
                Case "<" : type = BinaryOperatorType.Less
                Case ">=" : type = BinaryOperatorType.GreaterOrEqual
                Case "<=" : type = BinaryOperatorType.LessOrEqual
                ' Only these six operators follow an operand; In and Between, which DevExpress
                ' parses, are left unread and make ParseAll throw.
                Case Else : Return left
            End Select
            NextToken()
            Return New BinaryOperator(left, ParseAdditive(), type)
        End Function

        Private Function ParseAdditive() As CriteriaOperator
            Dim left As CriteriaOperator = ParseMultiplicative()
            While Peek() = "+" OrElse Peek() = "-"
                Dim type As BinaryOperatorType = If(NextToken() = "+", BinaryOperatorType.Plus, BinaryOperatorType.Minus)
                left = New BinaryOperator(left, ParseMultiplicative(), type)
            End While
            Return left
        End Function

        Private Function ParseMultiplicative() As CriteriaOperator
            Dim left As CriteriaOperator = ParseUnary()
            While Peek() = "*" OrElse Peek() = "/" OrElse Peek() = "%"
                Dim token As String = NextToken()
                Dim type As BinaryOperatorType = If(token = "*", BinaryOperatorType.Multiply, If(token = "/", BinaryOperatorType.Divide, BinaryOperatorType.Modulo))
                left = New BinaryOperator(left, ParseUnary(), type)
            End While
            Return left
        End Function

        Private Function ParseUnary() As CriteriaOperator
            If Peek() = "-" Then
                NextToken()
                Return New UnaryOperator(UnaryOperatorType.Minus, ParseUnary())
            End If
            Return ParsePrimary()
        End Function

        Private Function ParsePrimary() As CriteriaOperator
            Dim token As String = NextToken()
            If token = "(" Then
                Dim inner As CriteriaOperator = ParseOr()
                Expect(")")
                Return inner
            End If
            If token = "?" Then
                Dim value As Object = If(_parameterIndex < _parameters.Length, _parameters(_parameterIndex), Nothing)
                _parameterIndex += 1
                Return New OperandValue(value)
            End If
            If token.StartsWith("'") Then Return New OperandValue(token.Substring(1))
            If Char.IsDigit(token(0)) OrElse token(0) = "."c Then
                ' A literal with a point becomes Decimal here, while DevExpress reads an
                ' unsuffixed one such as 1.5 as Double and keeps Decimal for the m suffix.
                If token.Contains(".") Then Return New OperandValue(Decimal.Parse(token, CultureInfo.InvariantCulture))
                Dim number As Long = Long.Parse(token, CultureInfo.InvariantCulture)
                If number <= Integer.MaxValue Then Return New OperandValue(CInt(number))
                Return New OperandValue(number)
            End If
            Dim bracketed As Boolean = token.StartsWith("[")
            Dim name As String = If(bracketed, token.Substring(1), token)
            If Not bracketed Then
                If name.Equals("True", StringComparison.OrdinalIgnoreCase) Then Return New OperandValue(True)
                If name.Equals("False", StringComparison.OrdinalIgnoreCase) Then Return New OperandValue(False)
                If name.Equals("Null", StringComparison.OrdinalIgnoreCase) Then Return New OperandValue(Nothing)
                If Peek() = "(" Then
                    NextToken()
                    Dim arguments As New List(Of CriteriaOperator)
                    If Peek() <> ")" Then
                        arguments.Add(ParseOr())
                        While Peek() = ","
                            NextToken()
                            arguments.Add(ParseOr())
                        End While
                    End If
                    Expect(")")
                    Return New FunctionOperator(DirectCast([Enum].Parse(GetType(FunctionOperatorType), name, True), FunctionOperatorType), arguments.ToArray())
                End If
            End If
            Return New OperandProperty(name)
        End Function
    End Class
End Namespace
