' Stand-in for DevExpress XPO: the result sets of a raw query (Session.ExecuteQuery) and the column types.
Namespace DevExpress.Xpo.DB

    Public Class SelectStatementResultRow
        Public ReadOnly Property Values As Object()

        Public Sub New(ByVal values() As Object)
            Me.Values = values
        End Sub
    End Class

    Public Class SelectStatementResult
        Public ReadOnly Property Rows As SelectStatementResultRow()

        Public Sub New(ByVal ParamArray rows() As SelectStatementResultRow)
            Me.Rows = rows
        End Sub
    End Class

    Public Class SelectedData
        Public ReadOnly Property ResultSet As SelectStatementResult()

        Public Sub New(ByVal ParamArray resultSet() As SelectStatementResult)
            Me.ResultSet = resultSet
        End Sub
    End Class

    Public Enum DBColumnType
        Unknown
        [Boolean]
        [Byte]
        [SByte]
        [Char]
        [Decimal]
        [Double]
        [Single]
        Int32
        UInt32
        Int16
        UInt16
        Int64
        UInt64
        [String]
        DateTime
        Guid
        TimeSpan
        ByteArray
    End Enum

    Public Class DBColumn
        Public Overloads Shared Function [GetType](ByVal type As DBColumnType) As Type
            Select Case type
                Case DBColumnType.Unknown : Return GetType(Object)
                Case DBColumnType.ByteArray : Return GetType(Byte())
                Case Else : Return System.Type.GetType("System." & type.ToString())
            End Select
        End Function

        Public Shared Function GetColumnType(ByVal type As Type) As DBColumnType
            If type Is GetType(Byte()) Then Return DBColumnType.ByteArray
            Dim found As DBColumnType
            If [Enum].TryParse(type.Name, found) Then Return found
            Return DBColumnType.Unknown
        End Function
    End Class
End Namespace
