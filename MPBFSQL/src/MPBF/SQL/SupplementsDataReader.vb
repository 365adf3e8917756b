' Opens readers over the Supplements table's GUID and description columns, for all rows or for one
' GUID, sorted by GUID and read WITH (NOLOCK). Each open first releases any earlier reader and
' data store, then builds a fresh SQL Server data store. The caller reads the returned reader,
' then calls Close or Dispose to close the reader, connection and store in turn.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit.Data
Imports System.Guid

Namespace MPBF.SQL

Public Class SupplementsDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean

    Private dsDefault As Deklarit.Data.DataStore

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmSupplementsSelect5 As Deklarit.Data.ReadWriteCommand
    Private SupplementsSelect5 As IDataReader

    Public Sub New()
    End Sub

    Private Sub init_reader()
        ' A store left by an earlier open is released before it is replaced; if it was already
        ' disposed, Dispose does nothing.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmSupplementsSelect5 = connDefault.GetCommand("SELECT TM1.[SupplementGUID], TM1.[SupplementDescription] FROM [Supplements] TM1 WITH (NOLOCK) ORDER BY TM1.[SupplementGUID] ", False)

        ' With CloseConnection, closing the returned reader also closes its connection.
        SupplementsSelect5 = cmSupplementsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return SupplementsSelect5

    End Function
    Public Function OpenBySupplementGUID(ByVal supplementGUID As Guid) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmSupplementsSelect5 = connDefault.GetCommand("SELECT TM1.[SupplementGUID], TM1.[SupplementDescription] FROM [Supplements] TM1 WITH (NOLOCK) WHERE TM1.[SupplementGUID] = @SupplementGUID ORDER BY TM1.[SupplementGUID] ", False)
        ' The parameter is added only when the command has none, so @SupplementGUID is never added
        ' twice and index 0 in the next line is always that parameter.
        If cmSupplementsSelect5.IDbCommand.Parameters.Count = 0 Then cmSupplementsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", System.Data.DbType.Guid))

        cmSupplementsSelect5.SetParameterGuid(0, supplementGUID)

        SupplementsSelect5 = cmSupplementsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return SupplementsSelect5

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose

        ' The flag makes repeated calls do nothing, and init_reader clears it, so Open can be
        ' called again after Dispose.
        If m_Disposed = False Then
            m_Disposed = True
            ' The nested Try/Finally blocks make each release step run even when an earlier one
            ' throws.
            Try
                If SupplementsSelect5 IsNot Nothing Then SupplementsSelect5.Close()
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
