' Stand-in for the Deklarit runtime: a command with positional parameters. Values are set by the
' parameter's position; FetchData leaves the reader on its first row; a statement's errors whose flag
' is in ErrorMask are reported through DupKey, ForeignKeyError and Locked instead of being thrown.
Imports System.Data.Common

Namespace Deklarit.Data

    Public MustInherit Class Command

        Private ReadOnly m_Connection As Connection
        Private ReadOnly m_Command As IDbCommand
        Private m_ErrorMask As ErrorMask
        Private m_HasMoreRows As Boolean
        Private m_DupKey As Boolean
        Private m_ForeignKeyError As Boolean
        Private m_Locked As Boolean

        Protected Sub New(ByVal connection As Connection, ByVal command As IDbCommand)
            m_Connection = connection
            m_Command = command
        End Sub

        Public ReadOnly Property IDbCommand() As IDbCommand
            Get
                Return m_Command
            End Get
        End Property

        Public Property ErrorMask() As ErrorMask
            Get
                Return m_ErrorMask
            End Get
            Set(ByVal value As ErrorMask)
                m_ErrorMask = value
            End Set
        End Property

        ''' <summary>Whether the reader FetchData returned stands on a row; callers set it from Read.</summary>
        Public Property HasMoreRows() As Boolean
            Get
                Return m_HasMoreRows
            End Get
            Set(ByVal value As Boolean)
                m_HasMoreRows = value
            End Set
        End Property

        Public ReadOnly Property DupKey() As Boolean
            Get
                Return m_DupKey
            End Get
        End Property

        Public ReadOnly Property ForeignKeyError() As Boolean
            Get
                Return m_ForeignKeyError
            End Get
        End Property

        Public ReadOnly Property Locked() As Boolean
            Get
                Return m_Locked
            End Get
        End Property

        Public Sub SetParameter(ByVal index As Integer, ByVal value As Object)
            DirectCast(m_Command.Parameters(index), IDataParameter).Value = If(value, DBNull.Value)
        End Sub

        Public Sub SetParameter(ByVal index As Integer, ByVal value As Object, ByVal isNull As Boolean)
            SetParameter(index, If(isNull, DBNull.Value, value))
        End Sub

        Public Sub SetParameterGuid(ByVal index As Integer, ByVal value As Object)
            SetParameter(index, value)
        End Sub

        Public Sub SetParameterGuid(ByVal index As Integer, ByVal value As Object, ByVal isNull As Boolean)
            SetParameter(index, If(isNull, DBNull.Value, value))
        End Sub

        Public Sub SetParameterNumeric(ByVal index As Integer, ByVal value As Object)
            SetParameter(index, value)
        End Sub

        Public Sub SetParameterString(ByVal index As Integer, ByVal value As Object)
            SetParameter(index, value)
        End Sub

        Public Sub SetParameterDateTimeObject(ByVal index As Integer, ByVal value As Object)
            SetParameter(index, value)
        End Sub

        ''' <summary>A date column: the time of day is dropped.</summary>
        Public Sub SetParameterDate(ByVal index As Integer, ByVal value As Object)
            If TypeOf value Is Date Then value = DirectCast(value, Date).Date
            SetParameter(index, value)
        End Sub

        Public Sub SetParameterDateObject(ByVal index As Integer, ByVal value As Object)
            SetParameterDate(index, value)
        End Sub

        ''' <summary>Runs the query and moves to its first row; HasMoreRows tells whether there is one.</summary>
        Public Function FetchData() As IDataReader
            Dim reader As IDataReader = Run(Function() m_Command.ExecuteReader())
            m_HasMoreRows = reader IsNot Nothing AndAlso reader.Read()
            Return reader
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As IDataReader
            Return Run(Function() m_Command.ExecuteReader(behavior))
        End Function

        Public Sub ExecuteStmt()
            Run(Function() m_Command.ExecuteNonQuery())
        End Sub

        Private Function Run(Of T)(ByVal statement As Func(Of T)) As T
            m_DupKey = False
            m_ForeignKeyError = False
            m_Locked = False
            m_Command.Transaction = m_Connection.Transaction
            Try
                Return statement()
            Catch ex As DbException
                Dim message As String = ""
                Dim inner As Exception = ex
                While inner IsNot Nothing
                    message &= " " & inner.Message.ToUpperInvariant()
                    inner = inner.InnerException
                End While
                If (message.Contains("FOREIGN KEY") OrElse message.Contains("REFERENCE")) AndAlso (m_ErrorMask And ErrorMask.ForeignKey) <> 0 Then
                    m_ForeignKeyError = True
                ElseIf (message.Contains("UNIQUE") OrElse message.Contains("PRIMARY KEY") OrElse message.Contains("DUPLICATE")) AndAlso (m_ErrorMask And ErrorMask.DuplicateKey) <> 0 Then
                    m_DupKey = True
                ElseIf (message.Contains("LOCKED") OrElse message.Contains("DEADLOCK")) AndAlso (m_ErrorMask And ErrorMask.Lock) <> 0 Then
                    m_Locked = True
                Else
                    Throw
                End If
                Return Nothing
            End Try
        End Function

    End Class

    Public Class ReadWriteCommand
        Inherits Command

        Public Sub New(ByVal connection As Connection, ByVal command As IDbCommand)
            MyBase.New(connection, command)
        End Sub

    End Class

End Namespace
