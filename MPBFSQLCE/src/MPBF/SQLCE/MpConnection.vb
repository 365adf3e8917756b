' Opens forward-only readers over the FoodGroups and GeneralLedger tables of a SQL Server Compact
' database, optionally filtered on one column. Every Open method follows the same path. It calls
' init_reader to build a new data store from the configured connection string and transaction slot
' name, gets a connection, and prepares a SELECT with at most one positional parameter. It then
' executes with CommandBehavior.CloseConnection and hands the reader to the caller. The caller
' reads rows and then calls Close or Dispose on the wrapper, which closes the reader, then the
' connection, then disposes the store. Each Open overwrites the store, connection, command and
' reader fields, so an instance tracks only its most recently opened reader.
Imports vellaLix.MPBF.SQLCE
Imports System.Data
Imports System.Configuration
Imports Deklarit.Data
Imports vellaLix.DeklaritTransaction
Imports vellaLix.DeklaritTransaction.SqlCe

Namespace MPBF.SQLCE
	''' <summary>
	''' Wraps reads of the FoodGroups table, returning the FoodGroupID and FoodGroup columns in that
	''' order, sorted by FoodGroupID ascending.
	''' </summary>
	Public Class FoodGroupsDataReader
		Implements IDisposable


				
			Private scmdbuf As String
			''' <summary>
			''' Makes Dispose run once. init_reader sets it back to False, so an instance can be
			''' opened again after being disposed, and the next Dispose then releases the new
			''' resources.
			''' </summary>
			Private m_Disposed As Boolean
			''' <summary>
			''' Created anew by every Open call through init_reader and disposed last, in Cleanup,
			''' after the reader and connection are closed.
			''' </summary>
			Private dsDefault As Deklarit.Data.DataStore
			Private connDefault As Deklarit.Data.ReadWriteConnection
			Private cmFoodGroupsSelect4 As Deklarit.Data.ReadWriteCommand
			''' <summary>
			''' Holds the reader from the latest Open; Dispose closes this one, so it is the reader
			''' the wrapper is responsible for.
			''' </summary>
			Private FoodGroupsSelect4 As IDataReader
			
			''' <summary>
			''' Does no database work; nothing is connected until one of the Open methods runs.
			''' </summary>
			Public Sub New()
			End Sub
			
			''' <summary>
			''' Prepares fresh state for an Open call: resets the fields, then builds a new data
			''' store from Configuration.ConnectionString and
			''' DeklaritTransaction.TransactionSlotName, replacing whatever dsDefault held before.
			''' </summary>
			Private Sub init_reader()
				Initialize()
				dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString , DeklaritTransaction.TransactionSlotName)
				m_Disposed = False
			End Sub
			
			''' <summary>
			''' Returns every FoodGroups row. CloseConnection ties the connection to the reader, so
			''' closing the returned reader also closes the connection; calling Close or Dispose on
			''' this wrapper additionally disposes the data store.
			''' </summary>
			Public Function Open() As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmFoodGroupsSelect4 = connDefault.GetNewCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] " & _ 
					"FROM [FoodGroups] TM1 " & _ 
					"ORDER BY TM1.[FoodGroupID] " , False)
				FoodGroupsSelect4 = cmFoodGroupsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
				Open = FoodGroupsSelect4
			End Function
			
			''' <summary>
			''' Returns only the rows whose FoodGroupID equals the argument, for example "01", still
			''' sorted by FoodGroupID. The value is bound through a positional ? placeholder, so it
			''' is passed as data and never spliced into the SQL text.
			''' </summary>
			Public Function OpenByFoodGroupID(ByVal foodGroupID As String) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmFoodGroupsSelect4 = connDefault.GetNewCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] " & _ 
					"FROM [FoodGroups] TM1 " & _ 
					"WHERE TM1.[FoodGroupID] = ? " & _ 
					"ORDER BY TM1.[FoodGroupID] " , False)
					' The parameter is added only when the command has none, so there is exactly
					' one parameter, at index 0. It matches the single ? in the query by position.
					' It is declared as a fixed-length Unicode character value of size 2.
					If cmFoodGroupsSelect4.IDbCommand.Parameters.Count = 0 Then
						cmFoodGroupsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodGroupID", SqlDbType.NChar,2))
					End If
					cmFoodGroupsSelect4.SetParameter(0, foodGroupID)				
				' With CloseConnection the connection's lifetime follows the reader, and the
				' reader is stored so Dispose can close it.
				FoodGroupsSelect4 = cmFoodGroupsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByFoodGroupID = FoodGroupsSelect4
			End Function
			
			''' <summary>
			''' Releases resources in a fixed order: reader, then connection, then data store. The
			''' nested Try/Finally blocks make each later step run even if an earlier Close throws,
			''' and that exception still propagates afterwards. The flag is set before any step, so
			''' a second call returns at once even if the first one failed partway.
			''' </summary>
			Public Sub Dispose() Implements IDisposable.Dispose
				If m_Disposed Then
					Return
				End If
				m_Disposed = True
				Try 
					FoodGroupsSelect4.Close()
				Finally
					Try
						connDefault.Close()
					Finally
						Cleanup()
					End Try
				End Try				
			End Sub
		   
			''' <summary>
			''' Same as Dispose, including the once-only guard, offered so callers can release the
			''' wrapper the way they would close a reader.
			''' </summary>
			Public Sub Close() 
				Dispose()
			End Sub
				
			''' <summary>
			''' Final step of Dispose; disposes the data store created by the latest init_reader
			''' call.
			''' </summary>
			Protected Sub Cleanup()
				dsDefault.Dispose()
			End Sub
			
			''' <summary>
			''' Called first by init_reader, so every Open starts with the disposed flag cleared and
			''' scmdbuf empty.
			''' </summary>
			Private Sub Initialize()
				m_Disposed = False
				scmdbuf = ""
			End Sub	
			
	End Class
	''' <summary>
	''' Same lifecycle as FoodGroupsDataReader, but over the GeneralLedger table. Every Open method
	''' here selects the same columns in the same order and sorts by GLGUID, so callers can read
	''' fields by ordinal no matter which filter produced the reader.
	''' </summary>
	Public Class GeneralLedgerDataReader
		Implements IDisposable


				
			Private scmdbuf As String
			''' <summary>
			''' Guards Dispose against running twice and is cleared again by each Open through
			''' init_reader.
			''' </summary>
			Private m_Disposed As Boolean
			Private dsDefault As Deklarit.Data.DataStore
			Private connDefault As Deklarit.Data.ReadWriteConnection
			Private cmGeneralLedgerSelect10 As Deklarit.Data.ReadWriteCommand
			''' <summary>
			''' Reader from the most recent Open call; Dispose closes this one.
			''' </summary>
			Private GeneralLedgerSelect10 As IDataReader
			
			Public Sub New()
			End Sub
			
			''' <summary>
			''' Builds a new data store for each Open from the configured connection string and
			''' transaction slot name, after resetting the fields in Initialize.
			''' </summary>
			Private Sub init_reader()
				Initialize()
				dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString , DeklaritTransaction.TransactionSlotName)
				m_Disposed = False
			End Sub
			
			''' <summary>
			''' Returns every GeneralLedger row ordered by GLGUID. Closing the returned reader also
			''' closes its connection through CloseConnection, while the wrapper's Close or Dispose
			''' also disposes the data store.
			''' </summary>
			Public Function Open() As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				' The last four columns are aliased to their own names, so the reader reports them
				' under exactly those column names.
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				Open = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns the rows whose GLGUID equals the argument, using the shared column list and
			''' GLGUID ordering.
			''' </summary>
			Public Function OpenByGLGUID(ByVal gLGUID As System.Guid) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[GLGUID] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					' A single UniqueIdentifier parameter is added only when none exists yet, so
					' index 0 in SetParameterGuid refers to it and matches the one ? in the WHERE
					' clause.
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
					End If
					cmGeneralLedgerSelect10.SetParameterGuid(0, gLGUID)				
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByGLGUID = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns the rows whose GLAutoGeneratedPaymentGUID equals the argument; several rows
			''' can match, and they come back sorted by GLGUID.
			''' </summary>
			Public Function OpenByGLAutoGeneratedPaymentGUID(ByVal gLAutoGeneratedPaymentGUID As System.Guid) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment],  " & _ 
					"TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[GLAutoGeneratedPaymentGUID] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					' The parameter is typed UniqueIdentifier to match the Guid argument and is
					' bound by position to the lone placeholder.
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLAutoGeneratedPaymentGUID", SqlDbType.UniqueIdentifier))
					End If
					cmGeneralLedgerSelect10.SetParameterGuid(0, gLAutoGeneratedPaymentGUID)				
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByGLAutoGeneratedPaymentGUID = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns the rows whose GLPaymentTypeGUID equals the argument, sorted by GLGUID, with
			''' the same columns as every other Open method.
			''' </summary>
			Public Function OpenByGLPaymentTypeGUID(ByVal gLPaymentTypeGUID As System.Guid) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment],  " & _ 
					"TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[GLPaymentTypeGUID] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLPaymentTypeGUID", SqlDbType.UniqueIdentifier))
					End If
					cmGeneralLedgerSelect10.SetParameter(0, gLPaymentTypeGUID)				
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByGLPaymentTypeGUID = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns all ledger rows for one ClientGUID, sorted by GLGUID; a client with no rows
			''' yields a reader with no rows, not an error.
			''' </summary>
			Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[ClientGUID] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					' Declared as UniqueIdentifier and filled at index 0, the only parameter the
					' command holds after this check.
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
					End If
					cmGeneralLedgerSelect10.SetParameterGuid(0, clientGUID)				
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByClientGUID = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns the rows whose GLPractitionerID equals the integer argument, sorted by
			''' GLGUID.
			''' </summary>
			Public Function OpenByGLPractitionerID(ByVal gLPractitionerID As Integer) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[GLPractitionerID] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					' The parameter is declared as Int to match the integer column being compared.
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLPractitionerID", SqlDbType.Int))
					End If
					cmGeneralLedgerSelect10.SetParameter(0, gLPractitionerID)				
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByGLPractitionerID = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns the rows whose GLEntryCreatedBy equals the integer argument, sorted by
			''' GLGUID.
			''' </summary>
			Public Function OpenByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[GLEntryCreatedBy] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLEntryCreatedBy", SqlDbType.Int))
					End If
					cmGeneralLedgerSelect10.SetParameter(0, gLEntryCreatedBy)				
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByGLEntryCreatedBy = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Returns the rows whose GLLocationID equals the integer argument, sorted by GLGUID.
			''' </summary>
			Public Function OpenByGLLocationID(ByVal gLLocationID As Integer) As IDataReader
				init_reader()
				connDefault = dsDefault.GetReadWriteConnection()
				cmGeneralLedgerSelect10 = connDefault.GetNewCommand("SELECT TM1.[GLGUID], TM1.[InvoicePrinted], " & _ 
					"TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], " & _ 
					"TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], " & _ 
					"TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], " & _ 
					"TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], " & _ 
					"TM1.[GLAutoGeneratePayment], " & _ 
					"TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], " & _ 
					"TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], " & _ 
					"TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, " & _ 
					"TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID " & _ 
					"FROM [GeneralLedger] TM1 " & _ 
					"WHERE TM1.[GLLocationID] = ? " & _ 
					"ORDER BY TM1.[GLGUID] " , False)
					If cmGeneralLedgerSelect10.IDbCommand.Parameters.Count = 0 Then
						cmGeneralLedgerSelect10.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLLocationID", SqlDbType.Int))
					End If
					cmGeneralLedgerSelect10.SetParameter(0, gLLocationID)				
				' CloseConnection makes closing this reader close the connection that
				' GetReadWriteConnection returned.
				GeneralLedgerSelect10 = cmGeneralLedgerSelect10.ExecuteReader(CommandBehavior.CloseConnection)
				OpenByGLLocationID = GeneralLedgerSelect10
			End Function
			
			''' <summary>
			''' Closes the reader, then the connection, then disposes the store. Each step sits in a
			''' Finally, so a failing Close does not skip the rest. The flag is set first, so
			''' repeated calls do nothing.
			''' </summary>
			Public Sub Dispose() Implements IDisposable.Dispose
				If m_Disposed Then
					Return
				End If
				m_Disposed = True
				Try 
					GeneralLedgerSelect10.Close()
				Finally
					Try
						connDefault.Close()
					Finally
						Cleanup()
					End Try
				End Try				
			End Sub
		   
			''' <summary>
			''' Alias for Dispose, with the same once-only behaviour.
			''' </summary>
			Public Sub Close() 
				Dispose()
			End Sub
				
			''' <summary>
			''' Last step of Dispose; disposes the data store built by init_reader for the most
			''' recent Open.
			''' </summary>
			Protected Sub Cleanup()
				dsDefault.Dispose()
			End Sub
			
			''' <summary>
			''' Runs at the start of every init_reader call to clear the disposed flag and reset
			''' scmdbuf.
			''' </summary>
			Private Sub Initialize()
				m_Disposed = False
				scmdbuf = ""
			End Sub	
			
	End Class
End Namespace
