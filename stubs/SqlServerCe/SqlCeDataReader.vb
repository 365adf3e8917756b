' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: a query's rows, read ahead. SQL Server Compact
' gives each result column one type; SQLite gives a computed column (an expression, a CASE, a sum) the type of the
' value each row holds, so a money sum of 22 then 114.2 would be read as whole numbers and a GUID as text. Here a
' computed column takes the type that holds all its values: money (a decimal of four places) where SQLite's arithmetic
' gave fractions, Guid for GUID text.
Imports System.Collections
Imports System.Data.Common
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeDataReader
        Inherits DbDataReader

        Private ReadOnly _schema As DataTable
        Private ReadOnly _names As New List(Of String)()
        Private ReadOnly _types As New List(Of Type)()
        Private ReadOnly _rows As New List(Of Object())()
        Private ReadOnly _recordsAffected As Integer
        Private _row As Integer = -1
        Private _closed As Boolean

        Friend Sub New(ByVal reader As SqliteDataReader)
            _recordsAffected = reader.RecordsAffected
            If reader.FieldCount = 0 Then Return
            _schema = reader.GetSchemaTable()
            For i As Integer = 0 To reader.FieldCount - 1
                _names.Add(reader.GetName(i))
                _types.Add(reader.GetFieldType(i))
            Next
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                _rows.Add(values)
            End While
            For i As Integer = 0 To _names.Count - 1
                If reader.GetDataTypeName(i) <> "" Then Continue For
                Dim held As List(Of Object) = _rows.Select(Function(r) r(i)).Where(Function(v) Not Convert.IsDBNull(v) AndAlso v IsNot Nothing).ToList()
                Dim kinds As List(Of Type) = held.Select(Function(v) v.GetType()).Distinct().ToList()
                Dim guidValue As Guid
                If kinds.Count > 0 AndAlso kinds.Any(Function(t) t Is GetType(Double)) AndAlso kinds.All(Function(t) t Is GetType(Long) OrElse t Is GetType(Integer) OrElse t Is GetType(Double) OrElse t Is GetType(Decimal)) Then
                    ' The solo database's only fractional columns are money, kept to four places.
                    Retype(i, GetType(Decimal), Function(v) Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture), 4))
                ElseIf kinds.Count = 1 AndAlso kinds(0) Is GetType(String) AndAlso held.All(Function(v) CStr(v).Length = 36 AndAlso Guid.TryParse(CStr(v), guidValue)) Then
                    Retype(i, GetType(Guid), Function(v) Guid.Parse(CStr(v)))
                ElseIf kinds.Count = 1 Then
                    Retype(i, kinds(0), Function(v) v)
                End If
            Next
        End Sub

        Private Sub Retype(ByVal ordinal As Integer, ByVal type As Type, ByVal toType As Func(Of Object, Object))
            _types(ordinal) = type
            _schema.Rows(ordinal)("DataType") = type
            For Each values As Object() In _rows
                If Not Convert.IsDBNull(values(ordinal)) AndAlso values(ordinal) IsNot Nothing Then values(ordinal) = toType(values(ordinal))
            Next
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _names.Count
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _recordsAffected
            End Get
        End Property

        Default Public Overloads Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overloads Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        ''' <summary>
        ''' Close only sets the flag, so Read and the getters keep working on the held rows
        ''' afterwards, unlike SQL Server Compact, which throws InvalidOperationException once the
        ''' reader is closed.
        ''' </summary>
        Public Overrides Sub Close()
            _closed = True
        End Sub

        Public Overrides Function Read() As Boolean
            _row += 1
            Return _row < _rows.Count
        End Function

        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return _schema
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _names(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Dim index As Integer = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If index < 0 Then Throw New IndexOutOfRangeException(name)
            Return index
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return _types(ordinal)
        End Function

        ''' <summary>
        ''' Gives the .NET type's name, such as Int32 or String, unlike SQL Server Compact, which
        ''' gives the column's SQL type name, such as int or nvarchar.
        ''' </summary>
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _types(ordinal).Name
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            ' Before the first Read the row index is -1, so this throws
            ' ArgumentOutOfRangeException from the list, unlike SQL Server Compact, which throws
            ' InvalidOperationException when there is no current row.
            Return _rows(_row)(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values As Object()) As Integer
            Dim count As Integer = Math.Min(values.Length, _names.Count)
            Array.Copy(_rows(_row), values, count)
            Return count
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return Convert.IsDBNull(GetValue(ordinal)) OrElse GetValue(ordinal) Is Nothing
        End Function

        ''' <summary>
        ''' The typed getters convert whatever the column holds, so GetInt32 on the text "12" gives
        ''' 12 and GetGuid parses GUID text, unlike SQL Server Compact, which throws
        ''' InvalidCastException when the column's type differs.
        ''' </summary>
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Dim value As Object = GetValue(ordinal)
            Return If(TypeOf value Is Guid, DirectCast(value, Guid), New Guid(value.ToString()))
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim data As Byte() = DirectCast(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return data.Length
            Dim count As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, count)
            Return count
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim data As Char() = GetString(ordinal).ToCharArray()
            If buffer Is Nothing Then Return data.Length
            Dim count As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, count)
            Return count
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class
End Namespace
