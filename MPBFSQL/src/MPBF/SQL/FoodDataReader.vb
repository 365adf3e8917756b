' Streams rows of the Food table to callers as an IDataReader, either all foods or those matching
' one food ID or one category ID, always ordered by FoodID and read WITH (NOLOCK). Each Open
' method first calls init_reader, which tears down any earlier store and builds a fresh SQL Server
' DataStore. It then gets a connection, prepares the select and returns the live reader. The
' store, connection, command and reader are held in shared fields, so one instance serves one open
' reader at a time. Dispose or Close releases the reader, then the connection, then the store.
Imports MPBF
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQL

Public Class FoodDataReader
    Implements IDisposable
    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmFoodSelect6 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' Returned to the caller and also kept here so Dispose can close it; each Open call overwrites
    ''' it.
    ''' </summary>
    Private FoodSelect6 As IDataReader
#Region "Reader code behind"

Private Sub init_reader()
    ' Dispose sets m_Disposed to True. The later reset to False lets the next Dispose actually
    ' release this new store. A second call on an already disposed instance is a no-op.
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                "System.Data.SqlClient", _
                Configuration.ConnectionString, _
                DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
End Sub

Public Function Open() As IDataReader
    Call init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmFoodSelect6 = connDefault.GetCommand("SELECT TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID] FROM [Food] TM1 WITH (NOLOCK) ORDER BY TM1.[FoodID] ", False)

    ' CloseConnection makes closing the returned reader also close connDefault, so callers need
    ' not hold this object to free the connection.
    FoodSelect6 = cmFoodSelect6.ExecuteReader(CommandBehavior.CloseConnection)

    Return FoodSelect6
End Function
Public Function OpenByFoodID(foodID As String) As IDataReader

    Call init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmFoodSelect6 = connDefault.GetCommand("SELECT TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID] FROM [Food] TM1 WITH (NOLOCK) WHERE TM1.[FoodID] = @FoodID ORDER BY TM1.[FoodID] ", False)

    ' The parameter is added only when the command has none, so a command that already carries it
    ' is reused rather than given a duplicate @FoodID.
    If (cmFoodSelect6.IDbCommand.Parameters.Count = 0) Then
        ' Fixed-length ANSI of 8 characters, matched to the FoodID key.
        cmFoodSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
    End If
    cmFoodSelect6.SetParameter(0, foodID)
    FoodSelect6 = cmFoodSelect6.ExecuteReader(CommandBehavior.CloseConnection)

    Return FoodSelect6
End Function

Public Function OpenByFoodCategoryID(foodCategoryID As String) As IDataReader

    Call init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmFoodSelect6 = connDefault.GetCommand("SELECT TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID] FROM [Food] TM1 WITH (NOLOCK) WHERE TM1.[FoodCategoryID] = @FoodCategoryID ORDER BY TM1.[FoodID] ", False)

    If (cmFoodSelect6.IDbCommand.Parameters.Count = 0) Then
        ' Same guard as OpenByFoodID, here with a 4-character fixed-length category code.
        cmFoodSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
    End If
    cmFoodSelect6.SetParameter(0, foodCategoryID)
    FoodSelect6 = cmFoodSelect6.ExecuteReader(CommandBehavior.CloseConnection)

    Return FoodSelect6
End Function

#End Region
#Region "Reader dispose"
Public Sub Dispose() Implements System.IDisposable.Dispose

    If Not m_Disposed Then
        m_Disposed = True
        ' Nested Try/Finally blocks ensure the connection is closed and the store disposed even if
        ' closing the reader throws.
        Try
            If Me.FoodSelect6 IsNot Nothing Then Me.FoodSelect6.Close()
        Finally
            Try
                If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try
    End If
End Sub

Public Sub Close()
        Dispose()
End Sub
''' <summary>
''' dsDefault is not set to Nothing here, so the next init_reader still calls Dispose, which does
''' nothing because m_Disposed is already True.
''' </summary>
Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
End Sub
#End Region
#Region "Private methods"
Private Sub Initialize()

    m_Disposed = False
    scmdbuf = ""
End Sub

#End Region

End Class

End Namespace
