' Reads rows of the Food table from a SQL Server Compact store and hands back a live IDataReader
' over all foods, one food by FoodID, or every food in a category. Each Open method runs the same
' steps: init_reader releases any earlier round and builds a fresh DataStore, a connection is
' taken from it, then a command is built and executed. The reader, connection and store are kept
' in fields so that Dispose or Close can release them in order, and only the latest reader stays
' usable.
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF
Namespace MPBF.SQLCE
 Public Class FoodDataReader
 Implements IDisposable
    Private scmdbuf As String

    ''' <summary>
    ''' Lets repeated Dispose or Close calls release resources only once; init_reader clears it
    ''' before the next Open.
    ''' </summary>
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection


    Private cmFoodSelect5 As ReadWriteCommand
    Private FoodSelect5 As IDataReader

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub init_reader()
        ' A non-null store means an earlier Open ran, so its reader and connection are released
        ' before the fields are overwritten; if they were already disposed, the flag makes this a
        ' no-op.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Each Open call first disposes the previous call's reader, connection and DataStore, then
    ''' replaces them.
    ''' </summary>
    Public Function Open() As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        cmFoodSelect5 = connDefault.GetNewCommand("SELECT TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID] FROM [Food] TM1 ORDER BY TM1.[FoodID] ", False)
        ' With CloseConnection, closing the returned reader also closes the connection.
        FoodSelect5 = cmFoodSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodSelect5
    End Function

    Public Function OpenByFoodID(ByVal foodID As String) As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        cmFoodSelect5 = connDefault.GetNewCommand("SELECT TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID] FROM [Food] TM1 WHERE TM1.[FoodID] = ? ORDER BY TM1.[FoodID] ", False)

        ' The parameter is added only when the command has none, so SetParameter(0, ...) fills the
        ' single ? placeholder; its NChar length of 8 matches the FoodID key.
        If cmFoodSelect5.IDbCommand.Parameters.Count = 0 Then
            cmFoodSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
        End If
        cmFoodSelect5.SetParameter(0, foodID)
        FoodSelect5 = cmFoodSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodSelect5
    End Function

    Public Function OpenByFoodCategoryID(ByVal foodCategoryID As String) As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        cmFoodSelect5 = connDefault.GetNewCommand("SELECT TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID] FROM [Food] TM1 WHERE TM1.[FoodCategoryID] = ? ORDER BY TM1.[FoodID] ", False)

        ' Same pattern as OpenByFoodID, but with a length of 4 for the category key; matching
        ' foods come back ordered by FoodID.
        If cmFoodSelect5.IDbCommand.Parameters.Count = 0 Then
            cmFoodSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("FoodCategoryID", SqlDbType.NChar, 4))
        End If
        cmFoodSelect5.SetParameter(0, foodCategoryID)
        FoodSelect5 = cmFoodSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Try/Finally keeps the release order of reader, connection, then store,
            ' and still runs the later steps if an earlier close throws.
            Try
                If FoodSelect5 IsNot Nothing Then FoodSelect5.Close()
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
        ' The store field is left set, so the next init_reader calls Dispose again, and the flag
        ' turns that call into a no-op.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

 End Class
End Namespace
