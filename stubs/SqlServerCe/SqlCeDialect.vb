' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: puts the T-SQL the program sends
' into SQLite's dialect (only what SQLite lacks: + joining text, CONVERT(DATETIME ...), DATEADD, DATEDIFF, DATEPART,
' GETDATE(), TOP, {ts ...} literals, ISNULL, WITH (NOLOCK), joins nested without brackets and the names of the
' columns read through them, a date written without its time meaning midnight) and gives values their stored forms:
' GUIDs as lowercase text, dates as ISO text, booleans as 0/1.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace System.Data.SqlServerCe
    Friend Module SqlCeDialect

        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.FFF"

        Friend Function ToStored(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is Guid Then Return value.ToString()
            If TypeOf value Is Date Then Return CDate(value).ToString(DateFormat, CultureInfo.InvariantCulture)
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            Return value
        End Function

        ' True when the SQL marks its parameters with "?" (outside quoted text).
        Friend Function HasPositionalMarks(ByVal sql As String) As Boolean
            Return Tokens(sql).Contains("?")
        End Function

        Friend Function ToSqlite(ByVal sql As String) As String
            If String.IsNullOrEmpty(sql) Then Return sql
            sql = Regex.Replace(sql, "\{\s*(ts|d|t)\s*('[^']*')\s*\}", "$2", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\s+WITH\s*\(\s*NOLOCK\s*\)", "", RegexOptions.IgnoreCase)
            Return Rewrite(Tokens(sql))
        End Function

        ' Quoted text, [names], words, runs of blanks and single other characters.
        Private Function Tokens(ByVal sql As String) As List(Of String)
            Dim result As New List(Of String)
            For Each m As Match In Regex.Matches(sql, "'(?:[^']|'')*'|\[[^\]]*\]|[\w@#$.]+|\s+|.", RegexOptions.Singleline)
                result.Add(m.Value)
            Next
            Return result
        End Function

        Private Function IsBlank(ByVal token As String) As Boolean
            Return token.Trim().Length = 0
        End Function

        Private Function NextWord(ByVal tokens As List(Of String), ByVal index As Integer, ByVal direction As Integer) As Integer
            index += direction
            While index >= 0 AndAlso index < tokens.Count AndAlso IsBlank(tokens(index))
                index += direction
            End While
            Return index
        End Function

        Private Function Closing(ByVal tokens As List(Of String), ByVal open As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = open To tokens.Count - 1
                If tokens(i) = "(" Then depth += 1
                If tokens(i) = ")" Then depth -= 1
                If depth = 0 Then Return i
            Next
            Return tokens.Count - 1
        End Function

        ' The arguments between the brackets at open and close, each rewritten.
        Private Function Arguments(ByVal tokens As List(Of String), ByVal open As Integer, ByVal close As Integer) As List(Of String)
            Dim result As New List(Of String)
            Dim part As New List(Of String)
            Dim depth As Integer = 0
            For i As Integer = open + 1 To close - 1
                If tokens(i) = "(" Then depth += 1
                If tokens(i) = ")" Then depth -= 1
                If tokens(i) = "," AndAlso depth = 0 Then
                    result.Add(Rewrite(part).Trim())
                    part = New List(Of String)
                Else
                    part.Add(tokens(i))
                End If
            Next
            result.Add(Rewrite(part).Trim())
            Return result
        End Function

        ' T-SQL nests a join whose ON follows the ON of a later join: "A JOIN B JOIN C ON c1 ON c2" joins A
        ' to (B JOIN C ON c1) on c2. SQLite needs those brackets written.
        Private Function NestJoins(ByVal tokens As List(Of String)) As List(Of String)
            Dim open As New Stack(Of Integer)
            Dim matched As New List(Of Integer)
            Dim brackets As New SortedList(Of Integer, String)
            Dim i As Integer = 0
            While i < tokens.Count
                Select Case tokens(i).ToUpperInvariant()
                    Case "("
                        i = Closing(tokens, i)
                    Case "JOIN"
                        open.Push(i + 1)
                    Case "ON"
                        If open.Count > 0 Then
                            Dim start As Integer = open.Pop()
                            If matched.Exists(Function(m) m > start) Then
                                brackets(start) = "("
                                brackets(i) = ")"
                            End If
                            matched.Add(start)
                        End If
                End Select
                i += 1
            End While
            Dim result As New List(Of String)(tokens)
            For index As Integer = brackets.Count - 1 To 0 Step -1
                result.Insert(brackets.Keys(index), brackets.Values(index))
            Next
            Return If(brackets.Count = 0, result, NameColumns(result))
        End Function

        ' SQLite names a column read through those brackets as the bracketed join's own column ("ClientGUID:1" where
        ' both sides have one); SQL Server names it after the column, so each plain table.column selected is named so.
        Private Function NameColumns(ByVal tokens As List(Of String)) As List(Of String)
            Dim names As New SortedList(Of Integer, String)
            Dim item As New List(Of Integer)
            Dim inList As Boolean = False
            Dim i As Integer = 0
            While i < tokens.Count
                Dim upper As String = tokens(i).ToUpperInvariant()
                If upper = "SELECT" Then
                    inList = True
                    item.Clear()
                ElseIf inList AndAlso (upper = "," OrElse upper = "FROM") Then
                    If item.Count = 1 AndAlso Regex.IsMatch(tokens(item(0)), "^\w+\.\w+$") Then names(item(0) + 1) = " AS " & tokens(item(0)).Split("."c)(1)
                    item.Clear()
                    inList = upper = ","
                ElseIf inList AndAlso Not IsBlank(tokens(i)) AndAlso upper <> "DISTINCT" Then
                    item.Add(i)
                End If
                If tokens(i) = "(" Then i = Closing(tokens, i)
                i += 1
            End While
            For index As Integer = names.Count - 1 To 0 Step -1
                tokens.Insert(names.Keys(index), names.Values(index))
            Next
            Return tokens
        End Function

        Private Function Rewrite(ByVal tokens As List(Of String)) As String
            tokens = NestJoins(tokens)
            Dim sql As New Text.StringBuilder()
            Dim limit As String = Nothing
            Dim i As Integer = 0
            While i < tokens.Count
                Dim token As String = tokens(i)
                Dim upper As String = token.ToUpperInvariant()
                Dim open As Integer = NextWord(tokens, i, 1)
                Dim isCall As Boolean = open < tokens.Count AndAlso tokens(open) = "("
                If isCall AndAlso (upper = "ISNULL" OrElse upper = "CONVERT" OrElse upper = "DATEADD" OrElse upper = "DATEDIFF" OrElse upper = "DATEPART" OrElse upper = "GETDATE") Then
                    Dim close As Integer = Closing(tokens, open)
                    sql.Append(Translate(upper, Arguments(tokens, open, close)))
                    i = close + 1
                    Continue While
                End If
                If token = "(" Then
                    Dim close As Integer = Closing(tokens, i)
                    sql.Append("(").Append(Rewrite(tokens.GetRange(i + 1, Math.Max(0, close - i - 1)))).Append(")")
                    i = close + 1
                    Continue While
                End If
                If upper = "TOP" Then
                    Dim before As Integer = NextWord(tokens, i, -1)
                    If before >= 0 AndAlso (tokens(before).ToUpperInvariant() = "SELECT" OrElse tokens(before).ToUpperInvariant() = "DISTINCT") Then
                        Dim count As Integer = NextWord(tokens, i, 1)
                        If tokens(count) = "(" Then count = NextWord(tokens, count, 1)
                        Dim last As Integer = count
                        If NextWord(tokens, last, 1) < tokens.Count AndAlso tokens(NextWord(tokens, last, 1)) = ")" Then last = NextWord(tokens, last, 1)
                        Dim percent As Integer = NextWord(tokens, last, 1)
                        If percent < tokens.Count AndAlso tokens(percent).ToUpperInvariant() = "PERCENT" Then
                            last = percent
                        Else
                            limit = tokens(count)
                        End If
                        i = last + 1
                        Continue While
                    End If
                End If
                If Regex.IsMatch(token, "^'\d{4}-\d{2}-\d{2}'$") Then token = token.Insert(11, " 00:00:00")
                ' The plus sign becomes || only next to a quoted literal, so two text columns
                ' joined with + stay an addition, which SQLite does on numbers, unlike SQL Server
                ' Compact, which joins the text.
                If token = "+" Then
                    Dim before As Integer = NextWord(tokens, i, -1)
                    Dim after As Integer = NextWord(tokens, i, 1)
                    If (before >= 0 AndAlso tokens(before).StartsWith("'")) OrElse (after < tokens.Count AndAlso tokens(after).StartsWith("'")) Then token = "||"
                End If
                sql.Append(token)
                i += 1
            End While
            If limit IsNot Nothing Then sql.Append(" LIMIT ").Append(limit)
            Return sql.ToString()
        End Function

        Private Function Translate(ByVal name As String, ByVal args As List(Of String)) As String
            Select Case name
                Case "GETDATE"
                    Return "datetime('now','localtime')"
                Case "ISNULL"
                    Return "IFNULL(" & String.Join(", ", args) & ")"
                Case "CONVERT"
                    ' A third CONVERT argument, the style, is ignored here, unlike SQL Server
                    ' Compact, where it picks how date text is read; a date literal is read only
                    ' by its digits, so '2020-01-02' pads to 20200102000000, which is midnight.
                    If args(0).ToUpperInvariant() <> "DATETIME" Then Return "CAST(" & args(1) & " AS " & args(0) & ")"
                    If Not args(1).StartsWith("'") Then Return "datetime(" & args(1) & ")"
                    Dim digits As String = Regex.Replace(args(1), "\D", "").PadRight(14, "0"c)
                    Return "'" & Date.ParseExact(digits.Substring(0, 14), "yyyyMMddHHmmss", CultureInfo.InvariantCulture).ToString(DateFormat, CultureInfo.InvariantCulture) & "'"
                Case "DATEADD"
                    Dim amount As String = "(" & args(1) & ")"
                    Dim unit As String
                    Select Case args(0).ToLowerInvariant()
                        Case "year", "yy", "yyyy" : unit = "years"
                        Case "month", "mm", "m" : unit = "months"
                        Case "week", "wk", "ww" : unit = "days" : amount = "(" & args(1) & ") * 7"
                        Case "hour", "hh" : unit = "hours"
                        Case "minute", "mi", "n" : unit = "minutes"
                        Case "second", "ss", "s" : unit = "seconds"
                        ' Units not listed, such as quarter or millisecond, add days here, unlike
                        ' SQL Server Compact, where DATEADD(quarter, 1, d) adds three months.
                        Case Else : unit = "days"
                    End Select
                    Return "datetime(" & args(2) & ", " & amount & " || ' " & unit & "')"
                Case "DATEPART"
                    ' Only month and day are told apart: any part not starting with m, such as
                    ' year, gives the day of the month, and minute (which starts with m) gives the
                    ' month, unlike SQL Server Compact.
                    Dim part As String = If(args(0).ToLowerInvariant().StartsWith("m"), "%m", "%d")
                    Return "CAST(strftime('" & part & "', " & args(1) & ") AS INTEGER)"
                Case Else ' DATEDIFF
                    Dim perDay As String
                    Select Case args(0).ToLowerInvariant()
                        Case "hour", "hh" : perDay = "24"
                        Case "minute", "mi", "n" : perDay = "1440"
                        Case "second", "ss", "s" : perDay = "86400"
                        ' The elapsed time is rounded instead of counted in boundaries crossed, as
                        ' SQL Server Compact counts it, so 23:59 to 00:01 the next day gives 0
                        ' days here and 1 there; year and month units also fall to days.
                        Case Else : perDay = "1"
                    End Select
                    Return "CAST(ROUND((julianday(" & args(2) & ") - julianday(" & args(1) & ")) * " & perDay & ") AS INTEGER)"
            End Select
        End Function
    End Module
End Namespace
