' Opens forward-only readers over the AddressType table, returning either every row or the rows
' matching one GUID, sorted by GUID. Each Open call first releases the previous reader, connection
' and data store if they are still open, then builds a fresh DataStore from the configured SQL CE
' connection string. Readers run with CommandBehavior.CloseConnection, so closing the reader also
' closes its connection. Dispose or Close releases the reader, then the connection, then the
' store, each in a Finally so a throw in one step still lets the later steps run.
Option Strict On
Option Explicit On

Imports System
Imports System.Net.Mail
Imports Deklarit.Data
Imports Deklarit.Diagnostic
Imports vellaLix.MPBF.Data.DataConversion
Imports Microsoft.Practices.EnterpriseLibrary.Common

Imports System.Guid
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
  Public Class AddressTypeDataReader
    Implements IDisposable

    Private scmdbuf As String

    Private m_Disposed As Boolean
      Dim dsDefault As DataStore
      Dim connDefault As ReadWriteConnection
      Dim cmAddressTypeSelect4 As ReadWriteCommand
      Dim AddressTypeSelect4 As IDataReader


    Public Sub New()
      MyBase.New
    End Sub

      Private Sub init_reader()
        ' Dispose does nothing once m_Disposed is True, so calling Open again after Close does not
        ' release anything twice.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(),
                                  Configuration.ConnectionString,
                                  DeklaritTransaction.TransactionSlotName)

        ' Cleared so the next Dispose releases the resources this call is about to open.
        m_Disposed = False
      End Sub

      Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmAddressTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[AddressTypeGUID], TM1.[AddressType] FROM [AddressType] TM1 ORDER BY TM1.[AddressTypeGUID] ", False)
        AddressTypeSelect4 = cmAddressTypeSelect4.ExecuteReader(CommandBehavior.CloseConnection)

        Return (AddressTypeSelect4)
      End Function

      Public Function OpenByAddressTypeGUID(ByVal addressTypeGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmAddressTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[AddressTypeGUID], TM1.[AddressType] FROM [AddressType] TM1 WHERE TM1.[AddressTypeGUID] = ? ORDER BY TM1.[AddressTypeGUID] ", False)
        With cmAddressTypeSelect4
          ' The single parameter is added only when the command has none, so SetParameter(0) binds
          ' the one ? placeholder.
          If .IDbCommand.Parameters.Count = 0 Then
            .IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
          End If

          .SetParameter(0, addressTypeGUID)
          AddressTypeSelect4 = .ExecuteReader(CommandBehavior.CloseConnection)
        End With

        Return (AddressTypeSelect4)
      End Function

      Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
          ' The flag is set before any release, so a repeated call returns at once even if a later
          ' step throws.
          m_Disposed = True
          Try
            If AddressTypeSelect4 IsNot Nothing Then AddressTypeSelect4.Close()
          Finally
            Try
              If connDefault IsNot Nothing Then connDefault.Close()
            Finally
              Cleanup()
            End Try
          End Try
        End If
      End Sub

      Public Sub Close()
        Me.Dispose()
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
