' Defines the nested types that ClientHistoryDataAdapter exposes around its data operations. An
' EventArgs subclass pairs one ClientHistoryRow with the System.Data.StatementType of an
' operation, and a delegate gives handlers the usual sender-plus-arguments shape for it. Four
' serializable exception types wrap the base library's exceptions for missing data, missing
' foreign keys and duplicate keys. Each exception constructor only forwards to its base, so
' callers can tell the client history cases apart by type and still catch them through the base
' classes.
Option Explicit On
Option Strict On

Imports System
Imports System.Data

Imports MPBF

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

  Partial Public Class ClientHistoryDataAdapter
    Implements IClientHistoryDataAdapter, IDataAdapter

#Region " Declarations "

    ''' <summary>
    ''' Row can be reassigned after construction, while StatementType keeps the value given to the
    ''' constructor.
    ''' </summary>
    Public Class ClientHistoryEventArgs
      Inherits EventArgs

      Private m_statementType As StatementType
      Private m_dataRow As ClientHistoryDataSet.ClientHistoryRow
      ''' <summary>
      ''' Stores both arguments as given, with no null check on the row.
      ''' </summary>
      Public Sub New(ByVal row As ClientHistoryDataSet.ClientHistoryRow, ByVal statementType As StatementType)
        m_dataRow = row
        m_statementType = statementType
      End Sub
      Public ReadOnly Property StatementType() As StatementType
        Get
          Return m_statementType
        End Get
      End Property

      Public Property Row() As ClientHistoryDataSet.ClientHistoryRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal Value As ClientHistoryDataSet.ClientHistoryRow)
          m_dataRow = Value
        End Set
      End Property

    End Class


    <Serializable()> Public Class ClientHistoryNotFoundException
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
      ''' This protected constructor, together with the Serializable attribute, lets the exception
      ''' be rebuilt from serialized data, for example when it crosses an application domain
      ''' boundary.
      ''' </summary>
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
         ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class

    <Serializable()> Public Class ClientForeignKeyNotFoundException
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
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
         ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class
    ''' <summary>
    ''' The base type carries its namespace so that it resolves to the library class rather than to
    ''' this nested class of the same name.
    ''' </summary>
    <Serializable()> Public Class ForeignKeyNotFoundException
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
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
         ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

    <Serializable()> Public Class ClientHistoryDuplicateKeyException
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
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
         ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

#End Region

#Region " IClientHistoryDataAdapter "
    ''' <summary>
    ''' Handlers get the affected row and the StatementType value, such as Insert, Update or Delete,
    ''' telling which kind of change it belongs to.
    ''' </summary>
    Public Delegate Sub ClientHistoryUpdateEventHandler(ByVal sender As Object, ByVal e As ClientHistoryDataAdapter.ClientHistoryEventArgs)

#End Region

  End Class


End Namespace
