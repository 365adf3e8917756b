' Opens forward-only readers over the Items table: every row, the rows matching one item GUID, or
' the rows matching one account GUID, each ordered by ItemGUID and read WITH (NOLOCK). Each Open
' call goes through init_reader, which disposes any previous data store and builds a fresh one
' from the configured connection string. Each call then takes a connection and runs its query. The
' caller owns the returned reader and must call Close or Dispose, which releases the reader, the
' connection and the data store in that order.
Namespace MPBF.SQL

Public Class ItemsDataReader : Implements IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so that a second call does nothing until init_reader clears the flag.
    ''' </summary>
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmItemsSelect6 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect6 As System.Data.IDataReader

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Reuses this instance for another query by tearing down the previous reader's resources
    ''' before building a new DataStore.
    ''' </summary>
    Private Sub init_reader()
        ' Dispose returns at once if the caller already disposed, so nothing is released twice.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub

    Public Function Open() As System.Data.IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmItemsSelect6 = connDefault.GetCommand("SELECT TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID] FROM [Items] TM1 WITH (NOLOCK) ORDER BY TM1.[ItemGUID] ", False)

        ' CloseConnection ties the connection's lifetime to the reader, so closing the reader also
        ' closes the connection.
        ItemsSelect6 = cmItemsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ItemsSelect6

    End Function

    Public Function OpenByItemGUID(ByVal itemGUID As Guid) As System.Data.IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmItemsSelect6 = connDefault.GetCommand("SELECT TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID] FROM [Items] TM1 WITH (NOLOCK) WHERE TM1.[ItemGUID] = @ItemGUID ORDER BY TM1.[ItemGUID] ", False)

        ' The parameter is added only when the command has none, so it is never added twice and
        ' index 0 below always refers to @ItemGUID.
        If cmItemsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmItemsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If

        cmItemsSelect6.SetParameterGuid(0, itemGUID)

        ItemsSelect6 = cmItemsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ItemsSelect6

    End Function

    Public Function OpenByAccountGUID(ByVal accountGUID As Guid) As System.Data.IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        cmItemsSelect6 = connDefault.GetCommand("SELECT TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID] FROM [Items] TM1 WITH (NOLOCK) WHERE TM1.[AccountGUID] = @AccountGUID ORDER BY TM1.[ItemGUID] ", False)

        If cmItemsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmItemsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
        End If

        ' Index 0 is @AccountGUID, the only parameter this command carries.
        cmItemsSelect6.SetParameterGuid(0, accountGUID)

        ItemsSelect6 = cmItemsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ItemsSelect6

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed Then Return
        m_Disposed = True

        ' The nested Finally blocks make sure the connection close and Cleanup still run if
        ' closing the reader throws.
        Try
            If ItemsSelect6 IsNot Nothing Then ItemsSelect6.Close()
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

    ''' <summary>
    ''' Runs last in Dispose, after the reader and connection are closed.
    ''' </summary>
    Protected Sub Cleanup()

        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub

    Private Sub Initialize()
        m_Disposed = False

        scmdbuf = ""

    End Sub

End Class

End Namespace
