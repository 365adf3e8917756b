' Stand-in for the Deklarit runtime: the database handlers. A handler opens connections of its engine's
' ADO.NET provider and reads typed column values from a data reader.
Imports System.Data.Common
Imports System.Globalization

Namespace Deklarit.Data

    Public Interface IDbmsHandler
        Function NewConnection(ByVal connectionString As String) As IDbConnection
        Function NewConnection(ByVal connectionString As String, ByVal providerInvariantName As String) As IDbConnection
    End Interface

    ''' <summary>
    ''' The typed readers. GetX returns the column's value, or the type's empty value for NULL
    ''' (isNull tells which). GetXNE returns DBNull.Value for NULL, ready for a DataRow column; its
    ''' form with isNull returns the empty value instead, for a typed variable. GetDateTime without
    ''' isNull is read into DataRow columns only, so it too returns DBNull.Value for NULL.
    ''' </summary>
    Public MustInherit Class DbmsHandler
        Implements IDbmsHandler

        Public MustOverride Function NewConnection(ByVal connectionString As String) As IDbConnection Implements IDbmsHandler.NewConnection

        Public Function NewConnection(ByVal connectionString As String, ByVal providerInvariantName As String) As IDbConnection Implements IDbmsHandler.NewConnection
            Return NewConnection(connectionString)
        End Function

        ' A lookup that found no row reads as NULL: the generated code reads the looked-up columns after
        ' a miss on an empty key and takes the empty values (an empty postcode gives state 0, which the
        ' state lookup then skips).
        Private Shared Function IsNullOrNoRow(ByVal reader As IDataReader, ByVal ordinal As Integer) As Boolean
            Dim results As DbDataReader = TryCast(reader, DbDataReader)
            Return (results IsNot Nothing AndAlso Not results.HasRows) OrElse reader.IsDBNull(ordinal)
        End Function

        Public Function GetString(ByVal reader As IDataReader, ByVal ordinal As Integer) As String
            Return GetString(reader, ordinal, False)
        End Function

        Public Function GetString(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As String
            isNull = IsNullOrNoRow(reader, ordinal)
            If isNull Then Return String.Empty
            Return Convert.ToString(reader.GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Function GetStringNE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return GetString(reader, ordinal)
        End Function

        Public Function GetStringNE(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As String
            Return GetString(reader, ordinal, isNull)
        End Function

        Public Function GetInt16NE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return Convert.ToInt16(reader.GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Function GetInt32(ByVal reader As IDataReader, ByVal ordinal As Integer) As Integer
            Return GetInt32(reader, ordinal, False)
        End Function

        Public Function GetInt32(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Integer
            isNull = IsNullOrNoRow(reader, ordinal)
            If isNull Then Return 0
            Return Convert.ToInt32(reader.GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Function GetInt32NE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return GetInt32(reader, ordinal)
        End Function

        Public Function GetInt32NE(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Integer
            Return GetInt32(reader, ordinal, isNull)
        End Function

        Public Function GetDecimal(ByVal reader As IDataReader, ByVal ordinal As Integer) As Decimal
            Return GetDecimal(reader, ordinal, False)
        End Function

        Public Function GetDecimal(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Decimal
            isNull = IsNullOrNoRow(reader, ordinal)
            If isNull Then Return 0D
            Return Convert.ToDecimal(reader.GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Function GetDecimalNE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return GetDecimal(reader, ordinal)
        End Function

        Public Function GetDecimalNE(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Decimal
            Return GetDecimal(reader, ordinal, isNull)
        End Function

        Public Function GetBoolean(ByVal reader As IDataReader, ByVal ordinal As Integer) As Boolean
            Return GetBoolean(reader, ordinal, False)
        End Function

        Public Function GetBoolean(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Boolean
            isNull = IsNullOrNoRow(reader, ordinal)
            If isNull Then Return False
            Dim value As Object = reader.GetValue(ordinal)
            If TypeOf value Is String Then
                Dim text As String = DirectCast(value, String)
                Return text = "1" OrElse String.Equals(text, "true", StringComparison.OrdinalIgnoreCase)
            End If
            Return Convert.ToBoolean(value, CultureInfo.InvariantCulture)
        End Function

        Public Function GetBooleanNE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return GetBoolean(reader, ordinal)
        End Function

        Public Function GetBooleanNE(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Boolean
            Return GetBoolean(reader, ordinal, isNull)
        End Function

        Public Function GetGuid(ByVal reader As IDataReader, ByVal ordinal As Integer) As Guid
            Return GetGuid(reader, ordinal, False)
        End Function

        Public Function GetGuid(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Guid
            isNull = IsNullOrNoRow(reader, ordinal)
            If isNull Then Return Guid.Empty
            Dim value As Object = reader.GetValue(ordinal)
            If TypeOf value Is Guid Then Return DirectCast(value, Guid)
            If TypeOf value Is Byte() Then Return New Guid(DirectCast(value, Byte()))
            Return New Guid(Convert.ToString(value, CultureInfo.InvariantCulture))
        End Function

        Public Function GetGuidNE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return GetGuid(reader, ordinal)
        End Function

        Public Function GetGuidNE(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Guid
            Return GetGuid(reader, ordinal, isNull)
        End Function

        Public Function GetDateTime(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            Return GetDateTimeNE(reader, ordinal)
        End Function

        Public Function GetDateTime(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Date
            isNull = IsNullOrNoRow(reader, ordinal)
            If isNull Then Return Date.MinValue
            Dim value As Object = reader.GetValue(ordinal)
            If TypeOf value Is Date Then Return DirectCast(value, Date)
            Return Date.Parse(Convert.ToString(value, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
        End Function

        Public Function GetDateTimeNE(ByVal reader As IDataReader, ByVal ordinal As Integer) As Object
            If IsNullOrNoRow(reader, ordinal) Then Return DBNull.Value
            Return GetDateTime(reader, ordinal, False)
        End Function

        Public Function GetDateTimeNE(ByVal reader As IDataReader, ByVal ordinal As Integer, ByRef isNull As Boolean) As Date
            Return GetDateTime(reader, ordinal, isNull)
        End Function

    End Class

    ''' <summary>SQL Server 2005 and later, through System.Data.SqlClient.</summary>
    Public Class SqlServer2005Handler
        Inherits DbmsHandler

        Public Overrides Function NewConnection(ByVal connectionString As String) As IDbConnection
            Return New System.Data.SqlClient.SqlConnection(connectionString)
        End Function
    End Class

    ''' <summary>SQL Server 2000, through System.Data.SqlClient.</summary>
    Public Class SqlServerHandler
        Inherits SqlServer2005Handler
    End Class

End Namespace
