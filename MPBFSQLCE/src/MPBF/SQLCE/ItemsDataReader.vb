' Reads rows of the Items table from a SQL Server Compact database through Deklarit data-store
' wrappers and returns them as an open IDataReader. Each Open method first calls init_reader,
' which releases any earlier store and builds a fresh DataStore. It then gets a connection, builds
' a fixed SELECT and executes it with CommandBehavior.CloseConnection. Dispose or Close releases
' the reader, the connection and the store, in that order. Each Open replaces the fields of the
' previous one, so an instance tracks one reader at a time.
Imports Deklarit.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
    Public Class ItemsDataReader
        Implements IDisposable

        Private scmdbuf As String
        'DKTMPL: Template.General53
        Private m_Disposed As Boolean 'Flag on zda je ObjectAccess objekt ˇdisposed'ˇ
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmItemsSelect5 As ReadWriteCommand
        Private ItemsSelect5 As IDataReader

        Private Sub init_reader()
            ' A store left from an earlier Open is released first; if Dispose already ran, the
            ' m_Disposed flag makes this call do nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            ' Reset after the new store exists so that the next Dispose releases this store rather
            ' than being skipped.
            m_Disposed = False
        End Sub

        ''' <summary>
        ''' Returns every item, ordered by ItemGUID; the caller reads the returned reader and then
        ''' calls Close or Dispose on this object.
        ''' </summary>
        Public Function Open() As IDataReader

            init_reader()

            ' Get the new connection
            connDefault = dsDefault.GetReadWriteConnection

            ' Get the new SELECT command
            cmItemsSelect5 = connDefault.GetNewCommand("SELECT TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID] FROM [Items] TM1 ORDER BY TM1.[ItemGUID] ", False)

            ' Get the datareader
            ItemsSelect5 = cmItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return ItemsSelect5

        End Function

        Public Function OpenByItemGUID(ByVal itemGUID As System.Guid) As IDataReader

            init_reader()

            ' Get the new connection
            connDefault = dsDefault.GetReadWriteConnection

            ' Get the new SELECT command
            cmItemsSelect5 = connDefault.GetNewCommand("SELECT TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID] FROM [Items] TM1 WHERE TM1.[ItemGUID] = ? ORDER BY TM1.[ItemGUID] ", False)

            ' Set the SELECT parameters
            If cmItemsSelect5.IDbCommand.Parameters.Count = 0 Then
                ' The parameter is added only when the command has none, so a command that already
                ' carries one keeps it, and index 0 is then set.
                cmItemsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
            End If
            ' The "?" placeholder is positional, so index 0 binds the single WHERE value.
            cmItemsSelect5.SetParameterGuid(0, itemGUID)

            ' Get the datareader
            ItemsSelect5 = cmItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return ItemsSelect5

        End Function

        ''' <summary>
        ''' Returns the items whose AccountGUID matches, ordered by ItemGUID; the reader is empty
        ''' when no row matches.
        ''' </summary>
        Public Function OpenByAccountGUID(ByVal accountGUID As System.Guid) As IDataReader

            init_reader()

            ' Get the new connection
            connDefault = dsDefault.GetReadWriteConnection

            ' Get the new SELECT command
            cmItemsSelect5 = connDefault.GetNewCommand("SELECT TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID] FROM [Items] TM1 WHERE TM1.[AccountGUID] = ? ORDER BY TM1.[ItemGUID] ", False)

            ' Set the SELECT parameters
            If cmItemsSelect5.IDbCommand.Parameters.Count = 0 Then
                cmItemsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
            End If
            cmItemsSelect5.SetParameterGuid(0, accountGUID)

            ' Get the datareader
            ItemsSelect5 = cmItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return ItemsSelect5

        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag is set before any release work, so a second call, or a call after a failed
            ' release, does nothing.
            If Not Me.m_Disposed Then
                'Make sure dispose does not get run again
                Me.m_Disposed = True
                'Perform the real Dispose work here
                Try
                    If ItemsSelect5 IsNot Nothing Then ItemsSelect5.Close()
                Finally
                    ' The nested Finally blocks make sure the connection close and Cleanup still
                    ' run even when an earlier Close throws.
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
            ' The dsDefault reference is kept after disposal, so init_reader's check still sees
            ' it; the m_Disposed flag stops a second release.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            Me.m_Disposed = False
            Me.scmdbuf = ""
        End Sub

    End Class

End Namespace
