' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: a command parameter and the
' command's parameter list. The SQL's "?" marks take the parameters by position, "@name" ones by name.
Imports System.Data.Common

Namespace System.Data.SqlServerCe
    Public Class SqlCeParameter
        Inherits DbParameter

        Private _sqlDbType As SqlDbType = SqlDbType.NVarChar

        Public Sub New()
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            Me.ParameterName = parameterName
            Me.SqlDbType = dbType
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer)
            Me.New(parameterName, dbType)
            Me.Size = size
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            Me.New(parameterName, dbType, size)
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.Precision = precision
            Me.Scale = scale
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub

        Public Property SqlDbType() As SqlDbType
            Get
                Return _sqlDbType
            End Get
            Set(ByVal value As SqlDbType)
                _sqlDbType = value
            End Set
        End Property

        Public Overrides Property DbType() As DbType
            Get
                Select Case _sqlDbType
                    Case SqlDbType.UniqueIdentifier : Return DbType.Guid
                    Case SqlDbType.DateTime : Return DbType.DateTime
                    Case SqlDbType.Bit : Return DbType.Boolean
                    Case SqlDbType.Int : Return DbType.Int32
                    Case SqlDbType.SmallInt : Return DbType.Int16
                    Case SqlDbType.BigInt : Return DbType.Int64
                    ' Money reads back as DbType.Decimal here, where SQL Server Compact gives
                    ' DbType.Currency.
                    Case SqlDbType.Money, SqlDbType.Decimal : Return DbType.Decimal
                    Case SqlDbType.Float : Return DbType.Double
                    Case SqlDbType.Image, SqlDbType.VarBinary : Return DbType.Binary
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
                Select Case value
                    Case DbType.Guid : _sqlDbType = SqlDbType.UniqueIdentifier
                    Case DbType.DateTime, DbType.Date : _sqlDbType = SqlDbType.DateTime
                    Case DbType.Boolean : _sqlDbType = SqlDbType.Bit
                    Case DbType.Int32 : _sqlDbType = SqlDbType.Int
                    Case DbType.Int16 : _sqlDbType = SqlDbType.SmallInt
                    Case DbType.Int64 : _sqlDbType = SqlDbType.BigInt
                    Case DbType.Decimal, DbType.Currency : _sqlDbType = SqlDbType.Money
                    Case DbType.Double : _sqlDbType = SqlDbType.Float
                    ' DbType.Binary becomes Image here, where SQL Server Compact maps it to
                    ' VarBinary.
                    Case DbType.Binary : _sqlDbType = SqlDbType.Image
                    Case Else : _sqlDbType = SqlDbType.NVarChar
                End Select
            End Set
        End Property

        Public Overrides Property Direction() As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable() As Boolean
        Public Overrides Property ParameterName() As String = ""
        Public Overrides Property Size() As Integer
        Public Overrides Property SourceColumn() As String = ""
        Public Overrides Property SourceColumnNullMapping() As Boolean
        Public Overrides Property SourceVersion() As DataRowVersion = DataRowVersion.Current
        ''' <summary>
        ''' Setting Value leaves the type as it was, NVarChar unless set, unlike SQL Server Compact,
        ''' which infers SqlDbType from the value when no type was set.
        ''' </summary>
        Public Overrides Property Value() As Object

        Public Overrides Sub ResetDbType()
            ' Resets to NVarChar, unlike SQL Server Compact, where the type is again inferred from
            ' Value.
            _sqlDbType = SqlDbType.NVarChar
        End Sub
    End Class

    ''' <summary>
    ''' There are no AddWithValue or Add(name, type) overloads here, which SQL Server Compact's
    ''' parameter collection offers.
    ''' </summary>
    Public Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New Global.System.Collections.Generic.List(Of DbParameter)

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(DirectCast(value, DbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, DbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_items, Global.System.Collections.ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As Global.System.Collections.IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), parameterName.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, DirectCast(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(TryCast(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = value
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = value
        End Sub
    End Class
End Namespace
