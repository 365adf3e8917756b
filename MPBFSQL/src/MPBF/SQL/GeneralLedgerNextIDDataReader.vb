Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Data.Diagnostics
Imports DeklaritLibrary

Imports System.Transactions
Imports System.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common

Namespace MPBF.SQL



''' <summary>
''' Forward-only readers over the GeneralLedgerNextID table. Only one reader is held at a time, and
''' Close or Dispose must be called to release it along with its connection and store.
''' </summary>
Public Class GeneralLedgerNextIDDataReader
    Implements IDisposable


   Private scmdbuf As String
    ' Flag: Has Dispose already been called? 
    Dim m_Disposed As Boolean
    ' The data store that will be used by the command.
    ' Read-write connection to the database.
    ' Command object.
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmGeneralLedgerNextIDSelect7 As ReadWriteCommand
    ' Default DataReader to retrieve data from the database.
    Private GeneralLedgerNextIDSelect7 As IDataReader
    

    '	The functions OpenXXX() take as argument the contents of one or more columns
    '	and create a result set with those values matching the arguments. If more than
    '	one argument is supplied then the arguments form a conjunction ('and').

    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        
 
        Initialize()
        
        '  Instantiate a DataStore object.
        dsDefault = new DataStore(New SqlServer2005Handler(), _
            "System.Data.SqlClient", _
            Configuration.ConnectionString, _
            DeklaritTransaction.TransactionSlotName)
        
        
        m_Disposed = False
           
    End Sub
' init_reader()

    '	The function Open() fetches all columns and all rows from the database table
    '	GeneralLedgerNextID.
    Public Function Open() As IDataReader

        ' Each Open call builds a new data store and clears the disposed flag, so the same object
        ' can be opened again after Close.
        Call init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        ' NOLOCK reads without shared locks, so rows may include changes not yet committed; rows
        ' come back in PKGLNextID order.
        cmGeneralLedgerNextIDSelect7 = connDefault.GetCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) ORDER BY TM1.[PKGLNextID] ", False)

            ' CloseConnection asks that closing the returned reader also close the connection it
            ' reads from.
            GeneralLedgerNextIDSelect7 = cmGeneralLedgerNextIDSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

            Return GeneralLedgerNextIDSelect7
    End Function
    '	The function OpenByPKGLNextID() fetches one row from the database table
    '	GeneralLedgerNextID. 
    Public Function OpenByPKGLNextID(ByVal pKGLNextID As Guid) As IDataReader

       Call init_reader()


        connDefault = dsDefault.GetReadWriteConnection()

cmGeneralLedgerNextIDSelect7 = connDefault.GetCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) WHERE TM1.[PKGLNextID] = @PKGLNextID ORDER BY TM1.[PKGLNextID] ", False)
              ' Parameters are added only when the command has none, so a command that already
              ' carries them keeps its set, and SetParameter(0) fills the first one.
              If cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
            End If


            cmGeneralLedgerNextIDSelect7.SetParameter(0, pKGLNextID)
            GeneralLedgerNextIDSelect7 = cmGeneralLedgerNextIDSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

            Return GeneralLedgerNextIDSelect7
    End Function
    '	The function OpenByGLNextIDTransactionTypeID() fetches zero or more rows from
    '	the database table GeneralLedgerNextID. The rows are sorted in ascending order
    '	according to the argument(s).
    Public Function OpenByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As Integer) As IDataReader

       Call init_reader()


        connDefault = dsDefault.GetReadWriteConnection()

        ' Rows are ordered by PKGLNextID, not by transaction type, whatever filter is applied.
        cmGeneralLedgerNextIDSelect7 = connDefault.GetCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) WHERE TM1.[GLNextIDTransactionTypeID] = @GLNextIDTransactionTypeID ORDER BY TM1.[PKGLNextID] ", False)
              If cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
            End If


            cmGeneralLedgerNextIDSelect7.SetParameter(0, gLNextIDTransactionTypeID)
            GeneralLedgerNextIDSelect7 = cmGeneralLedgerNextIDSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

            Return GeneralLedgerNextIDSelect7
    End Function
    '	The function OpenByGLNextIDTransactionTypeIDGLNextIDLocationID() fetches zero
    '	or more rows from the database table GeneralLedgerNextID. The rows are sorted
    '	in ascending order according to the argument(s).
    Public Function OpenByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As IDataReader

       Call init_reader()


        connDefault = dsDefault.GetReadWriteConnection()

        cmGeneralLedgerNextIDSelect7 = connDefault.GetCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) WHERE TM1.[GLNextIDTransactionTypeID] = @GLNextIDTransactionTypeID and TM1.[GLNextIDLocationID] = @GLNextIDLocationID ORDER BY TM1.[PKGLNextID] ", False)
              If cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
                cmGeneralLedgerNextIDSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDLocationID", DbType.Int32))
            End If


            cmGeneralLedgerNextIDSelect7.SetParameter(0, gLNextIDTransactionTypeID)
' SetParameter works by position, so index 0 must stay the transaction type and index 1 the
' location, in the order the parameters are added.
cmGeneralLedgerNextIDSelect7.SetParameter(1, gLNextIDLocationID)
            GeneralLedgerNextIDSelect7 = cmGeneralLedgerNextIDSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

            Return GeneralLedgerNextIDSelect7
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose

        ' Check to see if Dispose has already been called.
        If (Not (Me.m_Disposed)) Then
            ' The flag is set before any resource is released, so a second call does nothing even
            ' when the first call failed partway.
            Me.m_Disposed = True

                ' Release managed resources.
                ' Close the database connection
                Try
                    ' The nested Try/Finally blocks make sure the connection is closed and the
                    ' data store disposed even if closing the reader throws.
                    If GeneralLedgerNextIDSelect7 IsNot Nothing Then GeneralLedgerNextIDSelect7.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try

        End If

    End Sub

    '	The procedure Close() frees all allocated resources and MUST be called
    '	after the execution of the Open() functions.
    Public Sub Close()
    ' Close and Dispose share one path, so calling either one, or both, releases everything once.
    Call Dispose
    End Sub
' Close()

    Protected Sub Cleanup()


        ' Dispose of the data store.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub
' Cleanup()

    Private Sub Initialize()

        ' Disposed is false.
        Me.m_Disposed = False
        ' The command buffer is empty
        Me.scmdbuf = ""

    End Sub
' Initialize()


End Class
' GeneralLedgerNextIDDataReader
End Namespace
