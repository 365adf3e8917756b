' Opens forward-only readers over the FoodGroups table, returning either every row or the rows
' matching one FoodGroupID, ordered by FoodGroupID. Each Open call first tears down any earlier
' store through init_reader, then builds a fresh SQL Server data store from
' Configuration.ConnectionString, gets a connection and runs the query with
' CommandBehavior.CloseConnection, so closing the returned reader also closes its connection.
' Dispose and Close release the reader, connection and store together, guarded by m_Disposed.
Option Strict Off
Option Explicit On

Imports Deklarit
Imports Deklarit.Data.DataExpressions
Imports System.Data
Imports System.Data.SqlTypes

Namespace MPBF.SQL
Public Class FoodGroupsDataReader

    Implements System.IDisposable

#Region "Code"
    Private scmdbuf As String

    Private m_Disposed As Boolean

    'DataStore
    Dim dsDefault As Deklarit.Data.DataStore
	'Connection
	Dim connDefault As Deklarit.Data.ReadWriteConnection
   'Command
   Dim cmFoodGroupsSelect5 As Deklarit.Data.ReadWriteCommand
   'DataReader
   Dim FoodGroupsSelect5 As IDataReader

    Private Sub init_reader()
        ' Calling Open again closes the reader handed out by the previous call, so callers must
        ' finish with one reader before opening the next.
        If dsDefault IsNot Nothing Then Dispose()

        Initialize()

        dsDefault = New Deklarit.Data.DataStore((New Deklarit.Data.SqlServer2005Handler), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub

	Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        'Command
        cmFoodGroupsSelect5 = connDefault.GetCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] FROM [FoodGroups] TM1 WITH (NOLOCK) ORDER BY TM1.[FoodGroupID] ", False)
        'DataReader
        FoodGroupsSelect5 = cmFoodGroupsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
		Return FoodGroupsSelect5
    End Function
	
	Public Function OpenByFoodGroupID( ByVal foodGroupID As String) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        'Command
        cmFoodGroupsSelect5 = connDefault.GetCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] FROM [FoodGroups] TM1 WITH (NOLOCK) WHERE TM1.[FoodGroupID] = @FoodGroupID ORDER BY TM1.[FoodGroupID] ", False)
        With cmFoodGroupsSelect5
            ' The parameter is added only when the command has none, so SetParameter(0, ...)
            ' always addresses the single @FoodGroupID slot.
            If .IDbCommand.Parameters.Count = 0 Then
                ' The ID is sent as a fixed-length ANSI string of size 2.
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
            End If
            'Set the parameters
            .SetParameter(0, foodGroupID)
        End With
        'DataReader
        FoodGroupsSelect5 = cmFoodGroupsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
		Return FoodGroupsSelect5
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            ' The flag is set before any release step, so a repeated Dispose or Close does
            ' nothing.
            m_Disposed = True
            ' The nested Finally blocks still close the connection and dispose the store when
            ' closing the reader throws.
            Try
                If FoodGroupsSelect5 IsNot Nothing Then FoodGroupsSelect5.Close()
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
        'release references
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    Private Sub Initialize()
        m_Disposed = False
        'clear sql buffer
        scmdbuf = ""
    End Sub

#End Region

End Class
End Namespace
