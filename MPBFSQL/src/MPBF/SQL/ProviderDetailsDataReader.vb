' Reads rows of the ProviderDetails table from SQL Server as data readers, either all rows or
' those matching one key column, with every query ordered by ProviderDetailsGUID. Each Open method
' first runs init_reader to release the previous query's objects and build a new DataStore. It
' then gets a connection, builds the command, binds any filter value as parameter 0 and executes
' it. The returned reader is also kept in a field, so Close, Dispose or the next Open on the same
' instance closes it; callers must finish reading before any of these.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports Deklarit.Data

#End Region

Namespace MPBF.SQL

    Public Class ProviderDetailsDataReader
        Implements IDisposable
        #Region " Class Memeber Declarations "

        Dim scmdbuf As String
        ''' <summary>
        ''' Guards Dispose so a second call does nothing; init_reader clears it again so a disposed
        ''' instance can run another Open.
        ''' </summary>
        Private m_Disposed As Boolean
               
        Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmProviderDetailsSelect8 As ReadWriteCommand
		''' <summary>
		''' Holds the same reader object that the Open methods return, so Dispose can close the
		''' caller's reader.
		''' </summary>
		Private ProviderDetailsSelect8 As IDataReader

        #End Region

		''' <summary>
		''' Every Open method calls this first, so each call releases the objects of the previous
		''' Open and gets a new DataStore and a reset m_Disposed flag.
		''' </summary>
		Private Sub init_reader()
			' Runs only after an earlier Open has created a DataStore; if that query was already
			' closed, m_Disposed is True and Dispose skips it.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False

		End Sub

		Public Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			' WITH (NOLOCK) makes SQL Server read without taking shared locks, so rows from
			' uncommitted transactions can appear.
			cmProviderDetailsSelect8 = connDefault.GetCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WITH (NOLOCK) ORDER BY TM1.[ProviderDetailsGUID] ", False)
			' CloseConnection ties the connection's lifetime to the reader: closing the returned
			' reader also closes the connection.
			ProviderDetailsSelect8 = cmProviderDetailsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

			Return ProviderDetailsSelect8
		End Function

		Public Function OpenByProviderDetailsGUID(ByVal providerDetailsGUID As System.Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmProviderDetailsSelect8 = connDefault.GetCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WITH (NOLOCK) WHERE TM1.[ProviderDetailsGUID] = @ProviderDetailsGUID ORDER BY TM1.[ProviderDetailsGUID] ", False)
			' Adds the parameter only when the command has none, so a command that already carries
			' one does not get a duplicate.
			If cmProviderDetailsSelect8.IDbCommand.Parameters.Count = 0 Then
				cmProviderDetailsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ProviderDetailsGUID", System.Data.DbType.Guid))
			End If
 			' Binds by position 0, which relies on @ProviderDetailsGUID being the command's only
 			' parameter.
 			cmProviderDetailsSelect8.SetParameterGuid(0, providerDetailsGUID)
			ProviderDetailsSelect8 = cmProviderDetailsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

			Return ProviderDetailsSelect8
		End Function

		Public Function OpenByUserID(ByVal userID As System.Int32) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmProviderDetailsSelect8 = connDefault.GetCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WITH (NOLOCK) WHERE TM1.[UserID] = @UserID ORDER BY TM1.[ProviderDetailsGUID] ", False)
			If cmProviderDetailsSelect8.IDbCommand.Parameters.Count = 0 Then
				cmProviderDetailsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", System.Data.DbType.Int32))
			End If
 			' Binds by position 0; the value is stored as the Int32 parameter added above.
 			cmProviderDetailsSelect8.SetParameter(0, userID)
			ProviderDetailsSelect8 = cmProviderDetailsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

			Return ProviderDetailsSelect8
		End Function

		Public Function OpenByLocationID(ByVal locationID As System.Int32) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmProviderDetailsSelect8 = connDefault.GetCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WITH (NOLOCK) WHERE TM1.[LocationID] = @LocationID ORDER BY TM1.[ProviderDetailsGUID] ", False)
			If cmProviderDetailsSelect8.IDbCommand.Parameters.Count = 0 Then
				cmProviderDetailsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", System.Data.DbType.Int32))
			End If
 			cmProviderDetailsSelect8.SetParameter(0, locationID)
			ProviderDetailsSelect8 = cmProviderDetailsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

			Return ProviderDetailsSelect8
		End Function

		Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmProviderDetailsSelect8 = connDefault.GetCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WITH (NOLOCK) WHERE TM1.[HealthFundGUID] = @HealthFundGUID ORDER BY TM1.[ProviderDetailsGUID] ", False)
			If cmProviderDetailsSelect8.IDbCommand.Parameters.Count = 0 Then
				cmProviderDetailsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", System.Data.DbType.Guid))
			End If
 			cmProviderDetailsSelect8.SetParameterGuid(0, healthFundGUID)
			ProviderDetailsSelect8 = cmProviderDetailsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

			Return ProviderDetailsSelect8
		End Function


        #Region " IDisposable Interface "

        ''' <summary>
        ''' Closes the reader first and then the connection. The nested Finally blocks make sure the
        ''' connection close and Cleanup still run if an earlier step throws.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose

            If Not m_Disposed Then
                m_Disposed = True

                Try
					If ProviderDetailsSelect8 IsNot Nothing Then ProviderDetailsSelect8.Close()
                Finally
                    Try
						If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try
            End If
        End Sub

        #End Region

        #Region " Close and Cleanup "

        ''' <summary>
        ''' Same as Dispose, so calling Close and then Dispose, or either one twice, releases
        ''' everything only once.
        ''' </summary>
        Public Sub Close()
            Me.Dispose()
        End Sub

        Protected Sub Cleanup()
            ' Releases the DataStore created by init_reader. The field keeps its reference, so
            ' init_reader's next call still sees it as not Nothing.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        #End Region

        #Region " Public Properties and Methods "

        ''' <summary>
        ''' Called from init_reader before m_Disposed is set to False again there.
        ''' </summary>
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

        #End Region
    End Class

End Namespace
