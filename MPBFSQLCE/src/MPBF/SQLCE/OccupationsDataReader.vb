' Opens readers over the Occupations table of a SQL Server Compact database, returning either
' every row or the rows matching one GUID, ordered by OccupationGUID. Each open first tears down
' any earlier reader, connection and data store, then builds a fresh DataStore. The caller reads
' the returned reader, then calls Close or Dispose to close the reader, the connection and the
' store in that order.
Option Strict Off
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class OccupationsDataReader
Implements IDisposable

Private m_Disposed As Boolean
Dim dsDefault As DataStore
Dim connDefault As ReadWriteConnection
Dim scmdbuf As String
Dim cmOccupationsSelect4 As ReadWriteCommand
Dim OccupationsSelect4 As IDataReader

Public Sub New()
End Sub

Private Sub init_reader()
    ' A second open on the same instance releases the previous reader's resources before replacing
    ' them.
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    ' Cleared last so the next Dispose call actually releases this store.
    m_Disposed = False
End Sub

Public Function Open() As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection()
    cmOccupationsSelect4 = connDefault.GetNewCommand("SELECT TM1.[OccupationGUID], TM1.[Occupation] FROM [Occupations] TM1 ORDER BY TM1.[OccupationGUID] ", False)
    OccupationsSelect4 = cmOccupationsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
    Return OccupationsSelect4
End Function
Public Function OpenByOccupationGUID(ByVal occupationGUID As Guid) As IDataReader
  init_reader()
  connDefault = dsDefault.GetReadWriteConnection()
  cmOccupationsSelect4 = connDefault.GetNewCommand("SELECT TM1.[OccupationGUID], TM1.[Occupation] FROM [Occupations] TM1 WHERE TM1.[OccupationGUID] = ? ORDER BY TM1.[OccupationGUID] ", False)
  ' The parameter is added only when the command has none, so it never holds a duplicate.
  If(cmOccupationsSelect4.IDbCommand.Parameters.Count = 0) Then
		  cmOccupationsSelect4.IDbCommand.Parameters.Add(new SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
  End If
  cmOccupationsSelect4.SetParameterGuid(0, occupationGUID)
  OccupationsSelect4 = cmOccupationsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
  Return OccupationsSelect4
End Function

Sub Dispose() Implements IDisposable.Dispose
    ' The flag is set first, so repeated calls do nothing; the nested Finally blocks still close
    ' the connection and dispose the store if closing the reader throws.
    If Not Me.m_Disposed Then
        Me.m_Disposed = True
        Try
            If OccupationsSelect4 IsNot Nothing Then OccupationsSelect4.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Me.Cleanup()
            End Try
        End Try
    End If
End Sub

Sub Close()
    Dispose()
End Sub

Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
End Sub

Private Sub Initialize()
    m_Disposed = False
    scmdbuf = ""
End Sub
End Class
End Namespace
