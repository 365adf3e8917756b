' Opens forward-only readers over the FoodCategory table, ordered by FoodCategoryID. A reader can
' return all rows, or only the rows matching a category ID or a group ID. Every Open call first
' runs init_reader, which disposes the reader, connection and DataStore left by the previous call,
' then builds a fresh DataStore. Each reader is executed with CommandBehavior.CloseConnection, so
' closing the reader also closes its connection.
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class FoodCategoryDataReader
    Implements IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' Keeps Dispose from releasing the same objects twice; init_reader sets it back to False so
    ''' the objects of the next Open can be released.
    ''' </summary>
    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmFoodCategorySelect6 As ReadWriteCommand
    Private FoodCategorySelect6 As IDataReader

    Public Sub New()


    End Sub

    Private Sub init_reader()
        ' Calling Dispose here closes any reader this instance returned earlier, so an instance
        ' serves only one open reader at a time.
        Dispose()
        Initialize()
        ' Each Open method builds a new DataStore, replacing the previous one once it is released.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False

    End Sub

    ''' <summary>
    ''' Datareader for the FoodCategory entity, selected all 'as is', so no join with related entities is required.
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmFoodCategorySelect6 = connDefault.GetCommand("SELECT TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID] FROM [FoodCategory] TM1 WITH (NOLOCK) ORDER BY TM1.[FoodCategoryID] ", False)
        FoodCategorySelect6 = cmFoodCategorySelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodCategorySelect6

    End Function


    Public Function OpenByFoodCategoryID(ByVal foodCategoryID As String) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmFoodCategorySelect6 = connDefault.GetCommand("SELECT TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID] FROM [FoodCategory] TM1 WITH (NOLOCK) WHERE TM1.[FoodCategoryID] = @FoodCategoryID ORDER BY TM1.[FoodCategoryID] ", False)
        ' The parameter is added only when the command has none, so no second @FoodCategoryID is
        ' added.
        If cmFoodCategorySelect6.IDbCommand.Parameters.Count = 0 Then
            ' The category ID is bound as fixed-length ANSI text of size 4, whereas the group ID
            ' below uses size 2.
            cmFoodCategorySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", System.Data.DbType.AnsiStringFixedLength, 4))
        End If
        cmFoodCategorySelect6.SetParameter(0, foodCategoryID)
        FoodCategorySelect6 = cmFoodCategorySelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodCategorySelect6

    End Function


    Public Function OpenByFoodGroupID(ByVal foodGroupID As String) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmFoodCategorySelect6 = connDefault.GetCommand("SELECT TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID] FROM [FoodCategory] TM1 WITH (NOLOCK) WHERE TM1.[FoodGroupID] = @FoodGroupID ORDER BY TM1.[FoodCategoryID] ", False)
        If cmFoodCategorySelect6.IDbCommand.Parameters.Count = 0 Then
            cmFoodCategorySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", System.Data.DbType.AnsiStringFixedLength, 2))
        End If
        cmFoodCategorySelect6.SetParameter(0, foodGroupID)
        FoodCategorySelect6 = cmFoodCategorySelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return FoodCategorySelect6

    End Function


#Region " IDisposable "

    Public Sub Dispose() Implements IDisposable.Dispose

        If Not m_Disposed Then
            m_Disposed = True
            Try
                ' The nested Finally blocks release the reader, then the connection, then the
                ' DataStore, and each step still runs when an earlier Close throws.
                If FoodCategorySelect6 IsNot Nothing Then FoodCategorySelect6.Close()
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
    ''' Close does exactly what Dispose does, including the guard that makes repeated calls do
    ''' nothing.
    ''' </summary>
    Public Sub Close()
        'To be compatible with the rest.
        Dispose()

    End Sub

#End Region

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub

    Private Sub Initialize()

        m_Disposed = False

        scmdbuf = ""
    End Sub

End Class
End Namespace
