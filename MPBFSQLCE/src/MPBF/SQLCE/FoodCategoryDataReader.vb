' Opens forward-only readers over the FoodCategory table of a SQL Server Compact database, with
' rows ordered by FoodCategoryID, either unfiltered or filtered by category or food group ID. Each
' Open method builds a data store from the configured connection string, gets a connection, runs
' its query and returns the live reader. It also keeps the reader, command, connection and store
' in fields. Dispose or Close releases the reader, then the connection, then the store. One
' instance holds one open reader at a time.
Imports Deklarit.Data
Imports vellaLix.MPBF
Imports System.Data
Imports System.Data.SqlServerCe

Imports System
Imports System.Data.SqlTypes

Namespace MPBF.SQLCE
Public Class FoodCategoryDataReader

    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmFoodCategorySelect5 As ReadWriteCommand
    Private FoodCategorySelect5 As IDataReader

    Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Dispose runs only when a store exists, so the first call skips it. Initialize then clears
    ''' the disposed flag, so the next Dispose releases the new resources.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Each Open call first disposes the previous Open's reader, connection and data store, then
    ''' builds a new data store and overwrites the reader fields.
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmFoodCategorySelect5 = connDefault.GetNewCommand("SELECT TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID] FROM [FoodCategory] TM1 ORDER BY TM1.[FoodCategoryID] ", False)
        ' CloseConnection makes closing the returned reader also close its connection, so a caller
        ' that only closes the reader still frees it.
        FoodCategorySelect5 = cmFoodCategorySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodCategorySelect5

    End Function


    Public Function OpenByFoodCategoryID(ByVal foodCategoryID As String) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmFoodCategorySelect5 = connDefault.GetNewCommand("SELECT TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID] FROM [FoodCategory] TM1 WHERE TM1.[FoodCategoryID] = ? ORDER BY TM1.[FoodCategoryID] ", False)
        ' The parameter is added only when the command has none, and SetParameter fills position
        ' 0, which matches the single ? placeholder. Category IDs bind as NChar of length 4.
        If cmFoodCategorySelect5.IDbCommand.Parameters.Count = 0 Then cmFoodCategorySelect5.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
        cmFoodCategorySelect5.SetParameter(0, foodCategoryID)
        FoodCategorySelect5 = cmFoodCategorySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodCategorySelect5

    End Function

    Public Function OpenByFoodGroupID(ByVal foodGroupID As String) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmFoodCategorySelect5 = connDefault.GetNewCommand("SELECT TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID] FROM [FoodCategory] TM1 WHERE TM1.[FoodGroupID] = ? ORDER BY TM1.[FoodCategoryID] ", False)
        ' Food group IDs bind as NChar of length 2.
        If cmFoodCategorySelect5.IDbCommand.Parameters.Count = 0 Then cmFoodCategorySelect5.IDbCommand.Parameters.Add(New SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
        cmFoodCategorySelect5.SetParameter(0, foodGroupID)
        FoodCategorySelect5 = cmFoodCategorySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodCategorySelect5

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls do nothing until the next Open resets it.
        If m_Disposed Then Exit Sub
        m_Disposed = True
        ' Nested Finally blocks run each release step even if an earlier Close throws.
        Try
            If FoodCategorySelect5 IsNot Nothing Then FoodCategorySelect5.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try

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
