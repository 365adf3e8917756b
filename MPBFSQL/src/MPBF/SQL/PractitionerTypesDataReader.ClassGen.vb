' Opens forward-only readers over the PractitionerTypes table, returning either every row or only
' the rows matching one ID, ordered by ID in both cases. Each Open call first tears down any
' earlier reader, connection and data store through Dispose, then builds a fresh DataStore on the
' configured connection string, takes a connection and command from it, and executes. The caller
' owns the returned reader and should finish with Close or Dispose, which share one guarded
' teardown.
Imports vellaLix.MPBF.Business.BO
Imports Deklarit.Data
Imports System
Imports System.Data

Namespace MPBF.SQL
Public Class PractitionerTypesDataReader
Implements IDisposable

	Dim scmdbuf As String
    Dim m_Disposed As Boolean
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmPractitionerTypesSelect5 As ReadWriteCommand
    Dim PractitionerTypesSelect5 As IDataReader

    Private Sub init_reader()
        ' Dispose does real work only while m_Disposed is False, so a reader left open by an
        ' earlier Open is closed here before its fields are overwritten.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        dsDefault = New DataStore(
                                   New SqlServer2005Handler(),
                                   "System.Data.SqlClient",
                                   Configuration.ConnectionString,
                                   DeklaritTransaction.TransactionSlotName
                                 )
        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmPractitionerTypesSelect5 = connDefault.GetCommand(
         "SELECT TM1.[PractitionerTypeID], TM1.[PractitionerType] " &
         "FROM [PractitionerTypes] TM1 WITH (NOLOCK) " &
         "ORDER BY TM1.[PractitionerTypeID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection.
        PractitionerTypesSelect5 = cmPractitionerTypesSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return PractitionerTypesSelect5
    End Function
    Public Function OpenByPractitionerTypeID( _
        PractitionerTypeID As Int32 _
     ) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmPractitionerTypesSelect5 = connDefault.GetCommand(
         "SELECT TM1.[PractitionerTypeID], TM1.[PractitionerType] " &
         "FROM [PractitionerTypes] TM1 WITH (NOLOCK) " &
         "WHERE TM1.[PractitionerTypeID] = @PractitionerTypeID " &
         "ORDER BY TM1.[PractitionerTypeID] ", False)
        ' The parameter is added only when the command has none, so index 0 in SetParameter below
        ' refers to @PractitionerTypeID.
        If cmPractitionerTypesSelect5.IDbCommand.Parameters.Count = 0 Then
            cmPractitionerTypesSelect5.IDbCommand.Parameters.Add( _
            dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
        End If
        ' For example, an argument of 3 makes the reader yield only rows whose PractitionerTypeID
        ' is 3.
        cmPractitionerTypesSelect5.SetParameter(0, PractitionerTypeID)
        PractitionerTypesSelect5 = cmPractitionerTypesSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return PractitionerTypesSelect5
    End Function
    ''' <summary>
    ''' The flag makes repeat calls do nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks still close the connection and run Cleanup if closing the
            ' reader throws.
            Try
                If PractitionerTypesSelect5 IsNot Nothing Then PractitionerTypesSelect5.Close()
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
        ' The guard covers Close being called before any Open has created a data store.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
End Class
End Namespace
