' Opens forward-only readers over ClientFoodAnalysis rows, each joined through ServeSize to Food
' so that it carries the serve quantity, the food name and that food's nutrient columns. Each Open
' method first calls init_reader, which releases any earlier store, connection and reader before
' it builds a new DataStore. It then gets a connection, builds the SELECT, binds at most one
' positional parameter and executes with CloseConnection. The caller reads the returned
' IDataReader and then calls Dispose or Close on this object, which closes the reader, then the
' connection, then the store. Only one reader is held at a time, so calling an Open method while a
' reader is live closes the earlier reader.
Imports Deklarit.Data
Imports Deklarit.Common.Security
Imports System.Security.Principal
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE.DeklaritTransaction
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class ClientFoodAnalysisDataReader
    Implements IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' Makes Dispose act once per open. Dispose sets it to True and init_reader sets it back to
    ''' False.
    ''' </summary>
    Private m_Disposed As Boolean

    ''' <summary>
    ''' Created anew on every Open. A non-null value tells init_reader that earlier state may still
    ''' need releasing.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmClientFoodAnalysisSelect7 As ReadWriteCommand
    ''' <summary>
    ''' The reader handed to the caller and closed by Dispose. It is replaced on every Open.
    ''' </summary>
    Private ClientFoodAnalysisSelect7 As System.Data.IDataReader

    Sub New()
        Call MyBase.New()
    End Sub

    ''' <summary>
    ''' Must run before any connection is taken. If a store already exists, Dispose runs first. If
    ''' the caller has already disposed it, the m_Disposed flag turns that call into a no-op, so
    ''' nothing is closed twice.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, TransactionSlotName)
        m_Disposed = False
    End Sub
    ''' <summary>
    ''' Returns every ClientFoodAnalysis row, ordered by its GUID. Because both joins are LEFT
    ''' JOINs, a row whose ServeSizeID has no ServeSize match, or whose serve size has no Food row,
    ''' is still returned, with null Food columns.
    ''' </summary>
    Public Function Open() As System.Data.IDataReader

        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmClientFoodAnalysisSelect7 = connDefault.GetNewCommand(("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY], T3.[ENERG" & _
                "YDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P], T3.[RET], T" & _
                "3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[RETEQ], T3.[" & _
                "BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FOLTOT], T3.[V" & _
                "ITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[SODIUM], TM1" & _
                ".[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryID], TM1.[Ser" & _
                "veFrequencyID] " & _
                "FROM (([ClientFoodAnalysis] TM1 LEFT JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM" & _
                "1.[ServeSizeID]) LEFT JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID]) " & _
                "ORDER BY TM1.[ClientFoodAnalysisGUID] "), False)

        ' With CloseConnection, closing the reader also closes its connection. Dispose still
        ' closes connDefault explicitly.
        ClientFoodAnalysisSelect7 = cmClientFoodAnalysisSelect7.ExecuteReader(CommandBehavior.CloseConnection)

        Open = ClientFoodAnalysisSelect7

    End Function

    ''' <summary>
    ''' Same column list and joins as Open, filtered to one ClientFoodAnalysisGUID. The single ?
    ''' placeholder is bound by position, not by the parameter's name.
    ''' </summary>
    Public Function OpenByClientFoodAnalysisGUID(ByVal clientFoodAnalysisGUID As System.Guid) As System.Data.IDataReader


        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect7 = connDefault.GetNewCommand(("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY" & _
                "], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P]," & _
                " T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[" & _
                "RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FO" & _
                "LTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[" & _
                "SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryI" & _
                "D], TM1.[ServeFrequencyID] " & _
                "FROM (([ClientFoodAnalysis] TM1 LEFT JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM" & _
                "1.[ServeSizeID]) LEFT JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID]) " & _
                "WHERE TM1.[ClientFoodAnalysisGUID] = ? " & _
                "ORDER BY TM1.[ClientFoodAnalysisGUID] "), False)

        ' A parameter is added only when the command has none, so a second parameter is never
        ' added if the command returned by GetNewCommand already has one. Index 0 below then
        ' always refers to the single ? placeholder.
        If CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Count = 0 Then
            CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ClientFoodAnalysisGUID", SqlDbType.UniqueIdentifier))
        End If

        ' Fills the ? placeholder at index 0 with the requested GUID.
        CType(cmClientFoodAnalysisSelect7, Command).SetParameter(0, clientFoodAnalysisGUID)

        ClientFoodAnalysisSelect7 = cmClientFoodAnalysisSelect7.ExecuteReader(CommandBehavior.CloseConnection)

        Return ClientFoodAnalysisSelect7

    End Function

    ''' <summary>
    ''' Returns all rows for one appointment, ordered by ClientFoodAnalysisGUID. A GUID that matches
    ''' no row yields an empty reader rather than an error.
    ''' </summary>
    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As System.Data.IDataReader


        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect7 = connDefault.GetNewCommand(("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY" & _
                "], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P]," & _
                " T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[" & _
                "RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FO" & _
                "LTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[" & _
                "SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryI" & _
                "D], TM1.[ServeFrequencyID] " & _
                "FROM (([ClientFoodAnalysis] TM1 LEFT JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM" & _
                "1.[ServeSizeID]) LEFT JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID]) " & _
                "WHERE TM1.[AppointmentGUID] = ? " & _
                "ORDER BY TM1.[ClientFoodAnalysisGUID] "), False)

        If CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Count = 0 Then
            CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If

        ' Binds index 0 through SetParameterGuid, whereas the other lookups use SetParameter.
        ' Either way, the value fills the single placeholder.
        CType(cmClientFoodAnalysisSelect7, Command).SetParameterGuid(0, appointmentGUID)

        ClientFoodAnalysisSelect7 = cmClientFoodAnalysisSelect7.ExecuteReader(CommandBehavior.CloseConnection)

        Return ClientFoodAnalysisSelect7

    End Function

    ''' <summary>
    ''' Filters on the same column that drives the ServeSize join, so every returned row carries the
    ''' Food data reached through that one serve size.
    ''' </summary>
    Public Function OpenByServeSizeID(ByVal serveSizeID As Integer) As System.Data.IDataReader


        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect7 = connDefault.GetNewCommand(("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY" & _
                "], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P]," & _
                " T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[" & _
                "RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FO" & _
                "LTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[" & _
                "SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryI" & _
                "D], TM1.[ServeFrequencyID] " & _
                "FROM (([ClientFoodAnalysis] TM1 LEFT JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM" & _
                "1.[ServeSizeID]) LEFT JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID]) " & _
                "WHERE TM1.[ServeSizeID] = ? " & _
                "ORDER BY TM1.[ClientFoodAnalysisGUID] "), False)

        If CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Count = 0 Then
            ' Typed as Int to match the Integer argument bound at index 0.
            CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
        End If

        CType(cmClientFoodAnalysisSelect7, Command).SetParameter(0, serveSizeID)

        ClientFoodAnalysisSelect7 = cmClientFoodAnalysisSelect7.ExecuteReader(CommandBehavior.CloseConnection)

        Return ClientFoodAnalysisSelect7

    End Function

    ''' <summary>
    ''' ServeFrequencyID takes part in no join. The filter only narrows the ClientFoodAnalysis rows,
    ''' and each row keeps its own serve size and food data.
    ''' </summary>
    Public Function OpenByServeFrequencyID(ByVal serveFrequencyID As Integer) As System.Data.IDataReader


        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmClientFoodAnalysisSelect7 = connDefault.GetNewCommand(("SELECT TM1.[ClientFoodAnalysisGUID], TM1.[ServeQty], T3.[FoodName], T3.[MOIS], T3.[ENERGY" & _
                "], T3.[ENERGYDF], T3.[PROT], T3.[FAT], T3.[CHO], T3.[TOTSUG], T3.[STARCH], T3.[P]," & _
                " T3.[RET], T3.[DFUN], T3.[CHOL], T3.[K], T3.[CA], T3.[MG], T3.[FE], T3.[ZN], T3.[" & _
                "RETEQ], T3.[BCAREQ], T3.[B1], T3.[B2], T3.[NIACEQ], T3.[B3], T3.[NIACDER], T3.[FO" & _
                "LTOT], T3.[VITC], T3.[ETOHM], T3.[TOTSATFD], T3.[TOTMONOFD], T3.[TOTPOLYFD], T3.[" & _
                "SODIUM], TM1.[AppointmentGUID], TM1.[ServeSizeID], T2.[FoodID], T3.[FoodCategoryI" & _
                "D], TM1.[ServeFrequencyID] " & _
                "FROM (([ClientFoodAnalysis] TM1 LEFT JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM" & _
                "1.[ServeSizeID]) LEFT JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID]) " & _
                "WHERE TM1.[ServeFrequencyID] = ? " & _
                "ORDER BY TM1.[ClientFoodAnalysisGUID] "), False)

        If CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Count = 0 Then
            CType(cmClientFoodAnalysisSelect7, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
        End If

        CType(cmClientFoodAnalysisSelect7, Command).SetParameter(0, serveFrequencyID)

        ClientFoodAnalysisSelect7 = cmClientFoodAnalysisSelect7.ExecuteReader(CommandBehavior.CloseConnection)

        Return ClientFoodAnalysisSelect7

    End Function


    ''' <summary>
    ''' Releases resources in a fixed order: reader, then connection, then store. The nested
    ''' Try/Finally blocks mean a failure closing the reader still closes the connection and
    ''' disposes the store, and the first exception then propagates to the caller.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            ' Set before anything is closed, so a second call, or one made after a close has
            ' thrown, does nothing.
            m_Disposed = True
            Try
                If ClientFoodAnalysisSelect7 IsNot Nothing Then ClientFoodAnalysisSelect7.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same effect as Dispose, offered for callers that expect a Close method.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the DataStore but keeps the reference. A later init_reader therefore still finds it
    ''' non-null and calls Dispose, which the flag turns into a no-op.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the disposed flag and the command buffer before init_reader builds the new store.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class

End Namespace
