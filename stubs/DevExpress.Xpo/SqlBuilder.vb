' Stand-in for DevExpress XPO: turns criteria, sortings and view expressions over a persistent class into
' SQL (a LEFT JOIN for each reference a property path crosses), with every value as a parameter.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    ''' <summary>A criteria or view names a member that has no column; it is then evaluated on the loaded objects.</summary>
    Friend Class NotStoredException
        Inherits InvalidOperationException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Friend Class SqlBuilder
        Private ReadOnly _root As XPClassInfo
        Private ReadOnly _sqlServer As Boolean
        Private ReadOnly _joins As New Text.StringBuilder()
        Private ReadOnly _aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Parameters As New List(Of Object)

        Public Sub New(ByVal root As XPClassInfo, ByVal sqlServer As Boolean)
            _root = root
            _sqlServer = sqlServer
        End Sub

        ''' <summary>SELECT columns FROM the root table with its joins, WHERE, GROUP BY, ORDER BY and a row limit.</summary>
        Public Function BuildSelect(ByVal columns As IEnumerable(Of String), ByVal where As String, ByVal groupBy As IList(Of String), ByVal orderBy As IList(Of String), ByVal top As Integer) As String
            Dim sql As New Text.StringBuilder("SELECT ")
            If top > 0 AndAlso _sqlServer Then sql.Append("TOP " & top & " ")
            sql.Append(String.Join(", ", columns))
            sql.Append(" FROM [" & _root.TableName & "] N0").Append(_joins.ToString())
            If Not String.IsNullOrEmpty(where) Then sql.Append(" WHERE ").Append(where)
            If groupBy IsNot Nothing AndAlso groupBy.Count > 0 Then sql.Append(" GROUP BY ").Append(String.Join(", ", groupBy))
            If orderBy IsNot Nothing AndAlso orderBy.Count > 0 Then sql.Append(" ORDER BY ").Append(String.Join(", ", orderBy))
            If top > 0 AndAlso Not _sqlServer Then sql.Append(" LIMIT " & top)
            Return sql.ToString()
        End Function

        Public Function Where(ByVal criteria As CriteriaOperator) As String
            If criteria Is Nothing Then Return Nothing
            Return Expression(criteria, "", Nothing)
        End Function

        Public Function Sort(ByVal sorting As SortProperty) As String
            Return Expression(sorting.Property, "", Nothing) & If(sorting.Direction = SortingDirection.Descending, " DESC", "")
        End Function

        Private Function Parameter(ByVal value As Object, ByVal type As Type) As String
            If type IsNot Nothing AndAlso GetType(PersistentBase).IsAssignableFrom(type) AndAlso Not TypeOf value Is PersistentBase AndAlso value IsNot Nothing Then
                value = Coerce(value, _root.Dictionary.GetClassInfo(type).KeyProperty.MemberType)
            ElseIf type IsNot Nothing Then
                value = Coerce(value, type)
            End If
            Parameters.Add(ToDb(value))
            Return "@p" & (Parameters.Count - 1)
        End Function

        ''' <summary>The column a property path ends at, joining the referenced tables it crosses.</summary>
        Public Function Column(ByVal path As String, ByVal prefix As String, ByRef type As Type) As String
            Dim parts() As String = (prefix & path).Split("."c)
            Dim info As XPClassInfo = _root
            Dim tableAlias As String = "N0"
            Dim walked As String = ""
            For i As Integer = 0 To parts.Length - 2
                Dim reference As XPMemberInfo = info.GetMember(parts(i))
                Dim target As XPClassInfo = reference.ReferenceType
                If target Is Nothing Then Throw New InvalidOperationException(parts(i) & " is not a reference in " & info.ClassType.Name)
                walked &= parts(i) & "."
                Dim joined As String = Nothing
                If Not _aliases.TryGetValue(walked, joined) Then
                    joined = "N" & (_aliases.Count + 1)
                    _aliases(walked) = joined
                    _joins.AppendFormat(" LEFT JOIN [{0}] {1} ON {1}.[{2}] = {3}.[{4}]", target.TableName, joined, target.KeyProperty.MappingField, tableAlias, reference.MappingField)
                End If
                info = target
                tableAlias = joined
            Next
            Dim member As XPMemberInfo = info.GetMember(parts(parts.Length - 1))
            If member.IsAlias Then Return Expression(member.AliasCriteria, walked, type)
            If Not member.IsPersistent Then Throw New NotStoredException(member.Name & " of " & info.ClassType.Name & " is not stored, so it cannot be queried")
            type = member.MemberType
            Return tableAlias & ".[" & member.MappingField & "]"
        End Function

        Public Function Expression(ByVal criteria As CriteriaOperator, ByVal prefix As String, ByRef type As Type) As String
            type = Nothing
            If TypeOf criteria Is OperandProperty Then Return Column(DirectCast(criteria, OperandProperty).PropertyName, prefix, type)
            If TypeOf criteria Is OperandValue Then
                Dim value As Object = DirectCast(criteria, OperandValue).Value
                If value IsNot Nothing Then type = value.GetType()
                Return Parameter(value, Nothing)
            End If
            If TypeOf criteria Is GroupOperator Then
                Dim group As GroupOperator = DirectCast(criteria, GroupOperator)
                Dim parts As New List(Of String)
                For Each operand As CriteriaOperator In group.Operands
                    parts.Add(Expression(operand, prefix, Nothing))
                Next
                type = GetType(Boolean)
                If parts.Count = 0 Then Return "1=1"
                Return "(" & String.Join(If(group.OperatorType = GroupOperatorType.And, " AND ", " OR "), parts) & ")"
            End If
            If TypeOf criteria Is UnaryOperator Then
                Dim unary As UnaryOperator = DirectCast(criteria, UnaryOperator)
                Dim operand As String = Expression(unary.Operand, prefix, type)
                Select Case unary.OperatorType
                    Case UnaryOperatorType.Not : type = GetType(Boolean) : Return "NOT (" & operand & ")"
                    Case UnaryOperatorType.IsNull : type = GetType(Boolean) : Return "(" & operand & " IS NULL)"
                    ' Every unary operator other than Not and IsNull is written as a negation
                    ' here, unlike XPO, whose UnaryOperatorType also has Plus and BitwiseNot,
                    ' neither of which negates its operand.
                    Case Else : Return "(-" & operand & ")"
                End Select
            End If
            If TypeOf criteria Is FunctionOperator Then
                Dim func As FunctionOperator = DirectCast(criteria, FunctionOperator)
                Dim first As String = Expression(func.Operands(0), prefix, type)
                ' Here any function with one operand becomes an IS NULL test and any with two
                ' becomes COALESCE of both, whatever its function type, unlike XPO, whose
                ' FunctionOperator also covers functions such as Upper or Len and writes each one
                ' as its own SQL.
                If func.Operands.Count = 1 Then
                    type = GetType(Boolean)
                    Return If(_sqlServer, "(CASE WHEN " & first & " IS NULL THEN 1 ELSE 0 END)", "(" & first & " IS NULL)")
                End If
                Return "COALESCE(" & first & ", " & Operand(func.Operands(1), prefix, type) & ")"
            End If
            If TypeOf criteria Is InOperator Then
                Dim list As InOperator = DirectCast(criteria, InOperator), leftType As Type = Nothing
                Dim left As String = Expression(list.LeftOperand, prefix, leftType), values As New List(Of String)
                For Each item As CriteriaOperator In list.Operands
                    values.Add(Operand(item, prefix, leftType))
                Next
                type = GetType(Boolean)
                Return If(values.Count = 0, "(1=0)", "(" & left & " IN (" & String.Join(", ", values) & "))")
            End If
            If TypeOf criteria Is BinaryOperator Then Return BinarySql(DirectCast(criteria, BinaryOperator), prefix, type)
            Throw New NotSupportedException(criteria.GetType().Name & " cannot be turned into SQL")
        End Function

        ''' <summary>An operand; a value takes the type of the expression it meets.</summary>
        Private Function Operand(ByVal criteria As CriteriaOperator, ByVal prefix As String, ByVal otherType As Type) As String
            If TypeOf criteria Is OperandValue Then Return Parameter(DirectCast(criteria, OperandValue).Value, otherType)
            Return Expression(criteria, prefix, Nothing)
        End Function

        Private Shared ReadOnly Mirrored() As BinaryOperatorType = {BinaryOperatorType.Equal, BinaryOperatorType.NotEqual, BinaryOperatorType.Less, BinaryOperatorType.Greater, BinaryOperatorType.GreaterOrEqual, BinaryOperatorType.LessOrEqual}

        Private Function BinarySql(ByVal operation As BinaryOperator, ByVal prefix As String, ByRef type As Type) As String
            Dim binary As BinaryOperator = operation
            If TypeOf binary.LeftOperand Is OperandValue AndAlso Not TypeOf binary.RightOperand Is OperandValue AndAlso binary.OperatorType <= BinaryOperatorType.GreaterOrEqual Then
                binary = New BinaryOperator(binary.RightOperand, binary.LeftOperand, Mirrored(binary.OperatorType))
            End If
            Dim leftType As Type = Nothing, rightType As Type = Nothing
            Dim left As String = Expression(binary.LeftOperand, prefix, leftType)
            Dim value As OperandValue = TryCast(binary.RightOperand, OperandValue)
            If value IsNot Nothing AndAlso value.Value Is Nothing Then
                If binary.OperatorType = BinaryOperatorType.Equal Then type = GetType(Boolean) : Return "(" & left & " IS NULL)"
                If binary.OperatorType = BinaryOperatorType.NotEqual Then type = GetType(Boolean) : Return "(" & left & " IS NOT NULL)"
            End If
            Dim right As String
            If value IsNot Nothing Then
                right = Parameter(value.Value, leftType)
                rightType = If(leftType, If(value.Value Is Nothing, Nothing, value.Value.GetType()))
            Else
                right = Expression(binary.RightOperand, prefix, rightType)
            End If
            If binary.OperatorType <= BinaryOperatorType.GreaterOrEqual Then
                Dim comparisons() As String = {"=", "<>", ">", "<", "<=", ">="}
                type = GetType(Boolean)
                Return "(" & left & " " & comparisons(binary.OperatorType) & " " & right & ")"
            End If
            type = If(leftType, rightType)
            If binary.OperatorType = BinaryOperatorType.Plus AndAlso (leftType Is GetType(String) OrElse rightType Is GetType(String)) Then
                type = GetType(String)
                Return "(" & left & If(_sqlServer, " + ", " || ") & right & ")"
            End If
            Dim symbols() As String = {"+", "-", "*", "/", "%"}
            Return "(" & left & " " & symbols(binary.OperatorType - BinaryOperatorType.Plus) & " " & right & ")"
        End Function
    End Class
End Namespace
