' Defines the exception types and the update event contract nested inside the partial
' ClientHistoryDataAdapter class for client history data access. Each exception class adds no
' members of its own and only forwards its four constructors to a Deklarit base exception, so a
' caller can catch either the specific nested type or the broader Deklarit category. The event
' argument class pairs one ClientHistory row with the StatementType of the operation, and the
' delegate gives handlers of that event their signature.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Deklarit.Enterprise.Diagnostics

Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter
    Implements IDataAdapter, IClientHistoryDataAdapter

#Region " Exceptions "


    ''' <summary>
    ''' Serializable together with the protected SerializationInfo constructor follows the standard
    ''' .NET pattern, so instances can be serialized and rebuilt with the base class state intact.
    ''' </summary>
    <Serializable()> _
    Public Class ClientHistoryNotFoundException
    Inherits Deklarit.DataNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' The serializer calls this constructor when it rebuilds the exception, and the base class
        ''' reads its stored fields from info.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' This derives from the same Deklarit base as the nested ForeignKeyNotFoundException below,
    ''' and the name is specific to the Client relation.
    ''' </summary>
    <Serializable()> _
    Public Class ClientForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class


    ''' <summary>
    ''' Inside this class an unqualified ForeignKeyNotFoundException resolves to this nested type,
    ''' so the Inherits line must keep the Deklarit qualifier or the class would name itself as its
    ''' base.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' This is the client history form of the Deklarit locked-data error.
    ''' </summary>
    <Serializable()> _
    Public Class ClientHistoryDataLockedException
   Inherits Deklarit.DataLockedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' This is the client history form of the Deklarit changed-data error.
    ''' </summary>
    <Serializable()> _
    Public Class ClientHistoryDataChangedException
   Inherits Deklarit.DataChangedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' This is the client history form of the Deklarit duplicate key error.
    ''' </summary>
    <Serializable()> _
    Public Class ClientHistoryDuplicateKeyException
   Inherits Deklarit.DuplicateKeyException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

#End Region

#Region " Events "


    ''' <summary>
    ''' Instances are passed to ClientHistoryUpdateEventHandler and describe which row is involved
    ''' and which kind of statement applies to it.
    ''' </summary>
    Public Class ClientHistoryEventArgs
    Inherits System.EventArgs

        Private m_statementType As StatementType
        Private m_dataRow As ClientHistoryDataSet.ClientHistoryRow

        Public Sub New( _
         ByVal row As ClientHistoryDataSet.ClientHistoryRow, _
         ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        ''' <summary>
        ''' This property has no setter, so the statement kind stays as given to the constructor.
        ''' </summary>
        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        ''' <summary>
        ''' Unlike StatementType, Row is writable, so a handler can swap the row, and any later code
        ''' holding this same args object sees the new row.
        ''' </summary>
        Public Property Row() As ClientHistoryDataSet.ClientHistoryRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ClientHistoryDataSet.ClientHistoryRow)
                m_dataRow = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Handlers receive the sender and a ClientHistoryEventArgs carrying the row and its
    ''' StatementType.
    ''' </summary>
    Public Delegate Sub ClientHistoryUpdateEventHandler(ByVal sender As Object, ByVal e As ClientHistoryEventArgs)

#End Region

End Class
End Namespace
