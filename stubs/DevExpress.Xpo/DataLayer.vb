' Stand-in for DevExpress XPO: the data layer (XpoDefault.DataLayer) that hands SQL to an ADO.NET connection
' chosen by the connection string's XpoProvider: SQL Server Compact (the SQL CE stand-in on SQLite) or SQL Server.
Imports System.Data

Namespace DevExpress.Xpo

    Public Enum AutoCreateOption
        DatabaseAndSchema
        SchemaOnly
        None
        SchemaAlreadyExists
    End Enum

    Public Interface IDataLayer
        Inherits IDisposable
        ReadOnly Property Dictionary As Metadata.XPDictionary
    End Interface

    Public Class SimpleDataLayer
        Implements IDataLayer

        Private ReadOnly _openConnection As Func(Of IDbConnection)
        Private ReadOnly _dictionary As New Metadata.XPDictionary()

        ''' <summary>True where the server is SQL Server (T-SQL: TOP, + joins strings); else SQLite's forms.</summary>
        Friend ReadOnly Property IsSqlServer As Boolean

        Friend Sub New(ByVal openConnection As Func(Of IDbConnection), ByVal isSqlServer As Boolean)
            _openConnection = openConnection
            Me.IsSqlServer = isSqlServer
        End Sub

        Public ReadOnly Property Dictionary As Metadata.XPDictionary Implements IDataLayer.Dictionary
            Get
                Return _dictionary
            End Get
        End Property

        ''' <summary>Runs work on a command of a new connection (in a transaction when asked), then closes it.</summary>
        Friend Function Run(Of T)(ByVal work As Func(Of IDbCommand, T), Optional ByVal transactional As Boolean = False) As T
            Dim connection As IDbConnection = _openConnection()
            connection.Open()
            Dim transaction As IDbTransaction = Nothing
            Try
                Using command As IDbCommand = connection.CreateCommand()
                    If transactional Then
                        transaction = connection.BeginTransaction()
                        command.Transaction = transaction
                    End If
                    Dim result As T = work(command)
                    If transaction IsNot Nothing Then transaction.Commit()
                    Return result
                End Using
            Catch
                If transaction IsNot Nothing Then transaction.Rollback()
                Throw
            Finally
                If transaction IsNot Nothing Then transaction.Dispose()
                connection.Dispose()
            End Try
        End Function

        Friend Shared Sub Prepare(ByVal command As IDbCommand, ByVal sql As String, ByVal parameters As IList(Of Object))
            command.CommandText = sql
            command.Parameters.Clear()
            If parameters Is Nothing Then Return
            For i As Integer = 0 To parameters.Count - 1
                Dim parameter As IDbDataParameter = command.CreateParameter()
                parameter.ParameterName = "@p" & i
                parameter.Value = parameters(i)
                command.Parameters.Add(parameter)
            Next
        End Sub

        ''' <summary>
        ''' In this stub the body is empty, and nothing stays open because each Run disposes its own
        ''' connection. XPO's SimpleDataLayer disposes here the objects it was given to dispose on
        ''' disconnect.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class XpoDefault
        Public Shared Property DataLayer As IDataLayer

        Private Sub New()
        End Sub

        ''' <summary>A data layer over the connection string a connection provider's GetConnectionString made.</summary>
        Public Shared Function GetDataLayer(ByVal connectionString As String, ByVal autoCreateOption As AutoCreateOption) As IDataLayer
            ' In this stub, autoCreateOption is ignored, so no database or schema is ever created,
            ' unlike XPO, which creates them as the option allows. Any provider other than
            ' MSSqlServer, including a missing XpoProvider part, gets a SQL CE connection here,
            ' where XPO throws for a provider it does not know.
            Dim provider As String = Nothing
            Dim rest As New List(Of String)
            For Each part As String In connectionString.Split(";"c)
                If part.Trim().StartsWith("XpoProvider=", StringComparison.OrdinalIgnoreCase) Then
                    provider = part.Substring(part.IndexOf("="c) + 1).Trim()
                ElseIf part.Trim() <> String.Empty Then
                    rest.Add(part)
                End If
            Next
            Dim adoConnectionString As String = String.Join(";", rest)
            If String.Equals(provider, DB.MSSqlConnectionProvider.XpoProviderTypeString, StringComparison.OrdinalIgnoreCase) Then
                Return New SimpleDataLayer(Function() New System.Data.SqlClient.SqlConnection(adoConnectionString), True)
            End If
            Return New SimpleDataLayer(Function() New System.Data.SqlServerCe.SqlCeConnection(adoConnectionString), False)
        End Function
    End Class
End Namespace
