' Runs one fixed SQL Server query that joins client food-intake rows to their serve size and food
' nutrient values, and hands back the open reader. Each public Open method first calls
' init_reader, which tears down any earlier store, connection and reader and builds a fresh
' DataStore, then gets a connection and runs the query with or without a single-key WHERE filter.
' The store, connection, command and reader sit in fields shared by every method, and Dispose
' releases them in order: reader, then connection, then store.
Imports Deklarit.Data
Namespace MPBF.SQL
''' <summary>
''' Opens a forward-only reader over client food-intake records joined to their serve size and food
''' nutrient values. Each instance holds one reader at a time. A second Open first closes the
''' stored reader and connection.
''' </summary>
Public Class ClientFoodAnalysisDataReader
      Implements IDisposable
    
    Private scmdbuf As String
		
	    ''' <summary>
	    ''' Stops a second Dispose from closing things twice. Initialize sets it back to False so
	    ''' the next store can still be released.
	    ''' </summary>
	    Private m_Disposed As Boolean
        ''' <summary>
        ''' Replaced on every Open. Cleanup disposes it but leaves the field set, which is how
        ''' init_reader knows there is earlier state.
        ''' </summary>
        Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmClientFoodAnalysisSelect8 As ReadWriteCommand
		''' <summary>
		''' The reader returned by the last Open. Dispose closes it even if the caller already has.
		''' </summary>
		Private ClientFoodAnalysisSelect8 As IDataReader
	    
    Private Sub init_reader()
        ' On the first call the field is Nothing, so nothing is released. After a Close, Dispose
        ' finds m_Disposed already True and returns at once.
        If dsDefault IsNot Nothing Then Dispose()
        ' Has to follow the Dispose above, which leaves m_Disposed True. Without the reset,
        ' Dispose would skip the new store and connection.
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = false
    End Sub
    ' Open command
    Public Function Open() As IDataReader
        ' With no filter this returns every ClientFoodAnalysis row, ordered by its GUID.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' The LEFT JOINs keep intake rows whose serve size or food is missing, with NULL in the
        ' Food columns. NOLOCK lets the read see uncommitted rows. The 39 columns come in the same
        ' order in all four queries, so ordinals are shared: 0 is ClientFoodAnalysisGUID, 1
        ' ServeQty, 2 FoodName, 33 SODIUM, 34 AppointmentGUID and 38 ServeFrequencyID.
        cmClientFoodAnalysisSelect8 = connDefault.GetCommand("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[ServeFrequencyID] FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) LEFT JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) LEFT JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) ORDER BY TM1.[ClientFoodAnalysisGUID] ", false)
        ' CloseConnection means that closing the returned reader also closes its connection. The
        ' caller can release everything by closing the reader, and Dispose also closes
        ' connDefault.
        ClientFoodAnalysisSelect8 = cmClientFoodAnalysisSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientFoodAnalysisSelect8
    End Function
    ' OpenByClientFoodAnalysisGUID
    Public Function OpenByClientFoodAnalysisGUID(ByVal clientFoodAnalysisGUID As System.Guid) As IDataReader
        ' Returns at most the rows whose ClientFoodAnalysisGUID equals the argument. The result is
        ' empty when none match.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect8 = connDefault.GetCommand("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[ServeFrequencyID] FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) LEFT JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) LEFT JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) WHERE TM1.[ClientFoodAnalysisGUID] = @ClientFoodAnalysisGUID ORDER BY TM1.[ClientFoodAnalysisGUID] ", false)
        ' Adds the parameter only when the command has none, so a command that already has it does
        ' not get a duplicate.
        If cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientFoodAnalysisGUID", System.Data.DbType.Guid))
        End If
        ' Position 0 is the query's only parameter.
        cmClientFoodAnalysisSelect8.SetParameter(0, clientFoodAnalysisGUID)
        ClientFoodAnalysisSelect8 = cmClientFoodAnalysisSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientFoodAnalysisSelect8
    End Function
    ' OpenByAppointmentGUID
    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As IDataReader
        ' Returns every intake row for one appointment, ordered by ClientFoodAnalysisGUID.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect8 = connDefault.GetCommand("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[ServeFrequencyID] FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) LEFT JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) LEFT JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) WHERE TM1.[AppointmentGUID] = @AppointmentGUID ORDER BY TM1.[ClientFoodAnalysisGUID] ", false)
        If cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
        End If
        ' Position 0 is the only parameter, so the GUID fills @AppointmentGUID.
        cmClientFoodAnalysisSelect8.SetParameterGuid(0, appointmentGUID)
        ClientFoodAnalysisSelect8 = cmClientFoodAnalysisSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientFoodAnalysisSelect8
    End Function
    ' OpenByServeSizeID
    Public Function OpenByServeSizeID(ByVal serveSizeID As Integer) As IDataReader
        ' Filters on TM1.ServeSizeID, the intake row's own column, not the joined ServeSize table.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect8 = connDefault.GetCommand("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[ServeFrequencyID] FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) LEFT JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) LEFT JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) WHERE TM1.[ServeSizeID] = @ServeSizeID ORDER BY TM1.[ClientFoodAnalysisGUID] ", false)
        If cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
        End If
        ' Binds the integer to the Int32 parameter added above.
        cmClientFoodAnalysisSelect8.SetParameter(0, serveSizeID)
        ClientFoodAnalysisSelect8 = cmClientFoodAnalysisSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientFoodAnalysisSelect8
    End Function
    ' OpenByServeFrequencyID
    Public Function OpenByServeFrequencyID(ByVal serveFrequencyID As Integer) As IDataReader
        ' Filters on TM1.ServeFrequencyID. Rows with a different frequency are left out even if
        ' they have the same food.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect8 = connDefault.GetCommand("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[ServeFrequencyID] FROM (([ClientFoodAnalysis] TM1 WITH (NOLOCK) LEFT JOIN [ServeSize] T2 WITH (NOLOCK) ON T2.[ServeSizeID] = TM1.[ServeSizeID]) LEFT JOIN [Food] T3 WITH (NOLOCK) ON T3.[FoodID] = T2.[FoodID]) WHERE TM1.[ServeFrequencyID] = @ServeFrequencyID ORDER BY TM1.[ClientFoodAnalysisGUID] ", false)
        If cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeFrequencyID", System.Data.DbType.Int32))
        End If
        cmClientFoodAnalysisSelect8.SetParameter(0, serveFrequencyID)
        ClientFoodAnalysisSelect8 = cmClientFoodAnalysisSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientFoodAnalysisSelect8
    End Function
		
	    #Region "IDisposable Support"
	    ' Required by Framework
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Setting the flag before releasing anything means a re-entrant or repeated call does
            ' no work.
            If Not m_Disposed Then
			m_Disposed = true
			' The nested Try/Finally blocks make sure the connection is closed and Cleanup runs
			' even if closing the reader throws. The same holds for Cleanup if closing the
			' connection throws.
			Try
				If ClientFoodAnalysisSelect8 IsNot Nothing Then ClientFoodAnalysisSelect8.Close()
			Finally
			Try
				' Close connections
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
			Cleanup()
			End Try
			End Try
            End If
        End Sub

	    ' Complimentary method to Open().
        Public Sub Close()
            ' Close is Dispose, and the instance can be reused. A later Open goes through
            ' init_reader, which builds a new store.
            Dispose()
        End Sub
	    #End Region
	    
	    ' Cleanup
		Protected Sub Cleanup()
			' Only the store is released here. The reader and connection are handled by Dispose
			' before this runs.
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub
    
    ' Initialization
		Private Sub Initialize()
			' Together with the new DataStore in init_reader, this puts the instance back into a
			' state where Dispose will release it.
			m_Disposed = false
			scmdbuf = ""	
		End Sub
	
End Class
End Namespace
