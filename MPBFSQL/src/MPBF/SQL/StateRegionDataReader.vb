Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports com.mp.mpbf
Imports com.mp.config
Imports com.mp.utility
Imports com.mp.license
Imports Deklarit.Data
Imports IDeklarit.Collections
Imports System.Configuration

Namespace MPBF.SQL
''' <summary>
''' Auto generated DataReader
''' </summary>
Public Class StateRegionDataReader
 Implements IDisposable
    Private scmdbuf As String
    Private m_Disposed As Boolean 'Flag to detect redundant Close() calls

    ' Declare the DataStore and Connection objects
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    ' Declare Command Objects
    Private cmStateRegionSelect5 As ReadWriteCommand

#Region "Define the DataReaders"

    ' Declare the DataReader  
    Private StateRegionSelect5 As IDataReader


#End Region

    ''' <summary>
    ''' Auto generated init_reader routine.  Copy this to inherited class and call before Open().
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        ' Initialize clears m_Disposed, so an object that was closed can be opened again.
        Me.Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      	m_Disposed = False
    End Sub

    ''' <summary>
    ''' Auto generated Open method
    ''' </summary>
    ''' <returns>Returns a data reader</returns>
    Public Function Open() As IDataReader
        init_reader()

        ' Execute the Open method for each command
    connDefault = dsDefault.GetReadWriteConnection
    ' WITH (NOLOCK) lets the read return uncommitted rows. Rows come back sorted by StateID.
    cmStateRegionSelect5 = connDefault.GetCommand("SELECT TM1.[StateID], TM1.[StateRegion] FROM [StateRegion] TM1 WITH (NOLOCK) ORDER BY TM1.[StateID] ", false)
    ' The reader owns the connection through CommandBehavior.CloseConnection, so the caller must
    ' close the reader or call Close on this object to release it.
    StateRegionSelect5=cmStateRegionSelect5.ExecuteReader(CommandBehavior.CloseConnection)

    
	Return StateRegionSelect5

    End Function
   ' End Open

    ''' <summary>
    ''' Auto generated OpenByStateID method
    ''' </summary>
    ''' <returns>Returns a data reader</returns>
    Public Function OpenByStateID(stateID As Integer) As IDataReader
        init_reader()

        ' Execute the Open method for each command
    connDefault = dsDefault.GetReadWriteConnection
    cmStateRegionSelect5 = connDefault.GetCommand("SELECT TM1.[StateID], TM1.[StateRegion] FROM [StateRegion] TM1 WITH (NOLOCK) WHERE TM1.[StateID] = @StateID ORDER BY TM1.[StateID] ", false)
        ' The parameter is added only when the command has none, and SetParameter(0) below relies
        ' on @StateID being at index 0.
        IF cmStateRegionSelect5.IDbCommand.Parameters.Count = 0 Then
            cmStateRegionSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID",System.Data.DbType.Int32))
        End If 
        cmStateRegionSelect5.SetParameter(0,stateID)
    StateRegionSelect5=cmStateRegionSelect5.ExecuteReader(CommandBehavior.CloseConnection)

    
	Return StateRegionSelect5

    End Function
   ' End Open

    ''' <summary>
    ''' Auto generated Dispose method
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' A second Close or Dispose does nothing.
        If Not Me.m_Disposed Then
            Me.m_Disposed = True

          
            ' Close each command object
            Try
                If StateRegionSelect5 IsNot Nothing Then StateRegionSelect5.Close()

            Finally
                ' The nested Finally blocks make the connection close and the DataStore disposal
                ' run even when closing the reader throws.
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Me.Cleanup()
                End Try
            End Try

        End If
    End Sub
   ' End Dispose

    ''' <summary>
    ''' Auto generated Close method
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub
   ' End Close

    ''' <summary>
    ''' Auto generated Cleanup method
    ''' </summary>
    Protected Sub Cleanup()

        ' Close each DataStore object   
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
       ' End DataStore cleanup

    End Sub
   ' End Cleanup

    ''' <summary>
    ''' Auto generated Constants and Class Level Vars init
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        Me.scmdbuf = ""

    End Sub
   ' End Initialize
   


End Class
' End StateRegionDataReader
End Namespace
