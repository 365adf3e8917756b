#Region " Imports "
	Imports vellaLix.MPBF
#End Region

Namespace MPBF.SQL
	''' <summary>
	''' Represents a data adapter for the <see cref="Snippets"/> transformation.
	''' </summary>
	Public Class SnippetsDataAdapter
		Implements System.Data.IDataAdapter, ISnippetsDataAdapter

#Region " Private Parameters "
		''' <summary>
		''' Database Schema.
		''' (CLASS SnippetsDataSet). 
		''' </summary>
		Private SnippetsSet As SnippetsDataSet

		Private daCurrentTransaction As IDbTransaction

		Private rowSnippets As SnippetsDataSet.SnippetsRow
		Private fillDataParameters As Common.DbParameter()

		''' <summary>
		''' ScanLoadSnippets reads these columns by ordinal 0, 1 and 2, so their order must not
		''' change.
		''' </summary>
		Private ReadOnly m_SelectString134 As String = "TM1.[SnippetGUID], TM1.[SnippetDescription], TM1.[SnippetText]"
#End Region

		''' <summary>
		''' Notifies when a new instance of the data set has been updated.
		''' </summary>
		Public Event SnippetsUpdated As SnippetsUpdateEventHandler

		''' <summary>
		''' Notifies that a new instance of the data set is about to be updated.
		''' </summary>
		Public Event SnippetsUpdating As SnippetsUpdateEventHandler

		''' <summary>
		''' Represents the class used to pass information when either the <see cref="SnippetsUpdated"/> or the <see cref="SnippetsUpdating"/> event is raised.
		''' </summary>
		''' <remarks>
		''' Inherits from the <b>System.EventArgs</b> class.
		''' </remarks>
		Public Class SnippetsEventArgs
			Inherits System.EventArgs

			''' <summary>
			''' The <see cref="System.Data.StatementType"/> executed.
			''' </summary>
			Private m_statementType As System.Data.StatementType

			''' <summary>
			''' The modified instance of the record.
			''' </summary>
			Private m_dataRow As SnippetsDataSet.SnippetsRow

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataAdapter.SnippetsEventArgs"/> class.
			''' </summary>
			''' <param name="row">The <see cref="SnippetsDataSet.SnippetsRow"/> to update.</param>
			''' <param name="statementType">A <see cref="System.Data.StatementType"/> member (Select, Insert, Update, Delete) corresponding to the statement executed.</param>
			Public Sub New(ByVal row As SnippetsDataSet.SnippetsRow, ByVal statementType As System.Data.StatementType)
				MyClass.m_dataRow = row
				MyClass.m_statementType = statementType
			End Sub

			''' <summary>
			''' The <see cref="System.Data.StatementType"/> executed.
			''' </summary>
			''' <value>A <see cref="System.Data.StatementType"/> member.</value>
			Public ReadOnly Property StatementType() As System.Data.StatementType
				Get
					Return MyClass.m_statementType
				End Get
			End Property

			''' <summary>
			''' The provided instance of the record to update.
			''' </summary>
			''' <value>A <see cref="SnippetsDataSet.SnippetsRow"/> to read or modify.</value>
			''' <remarks>If the ExtendedProperties has changed, the changes should be applied to the provided instance of record to update.</remarks>
			Public Property Row() As SnippetsDataSet.SnippetsRow
				Get
					Return MyClass.m_dataRow
				End Get
				Set(ByVal Value As SnippetsDataSet.SnippetsRow)
					MyClass.m_dataRow = Value
				End Set
			End Property
		End Class

#Region "DataException"

		''' <summary>
		''' Represents the exception thrown when the record is not found.
		''' </summary>
		<Serializable()> _
		Public Class SnippetsNotFoundException
			Inherits Deklarit.DataNotFoundException

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsNotFoundException"/> class. 
			''' </summary>
			Public Sub New()
				MyBase.New()
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsNotFoundException"/> class with a specified message that describes the exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsNotFoundException"/> class with a specified error message and a reference to inner exception that is the cause of this exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			''' <param name="inner">The exception that is the cause of the current exception. If the innerException parameter is not a null reference, the current exception is raised in a catch block that handles the inner exception.</param>
			Public Sub New(ByVal message As String, ByVal inner As System.Exception)
				MyBase.New(message, inner)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsNotFoundException"/> class with serialized data. 
			''' </summary>
			''' <param name="info">The object that holds the serialized object data.</param>
			''' <param name="context">The contextual information about the source or destination.</param>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			 ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Represents the exception thrown when the record is locked.
		''' </summary>
		<Serializable()> _
		Public Class SnippetsDataLockedException
			Inherits Deklarit.DataLockedException

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataLockedException"/> class. 
			''' </summary>
			Public Sub New()
				MyBase.New()
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataLockedException"/> class with a specified message that describes the exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataLockedException"/> class with a specified error message and a reference to inner exception that is the cause of this exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			''' <param name="inner">The exception that is the cause of the current exception. If the innerException parameter is not a null reference, the current exception is raised in a catch block that handles the inner exception.</param>
			Public Sub New(ByVal message As String, ByVal inner As System.Exception)
				MyBase.New(message, inner)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataLockedException"/> class with serialized data. 
			''' </summary>
			''' <param name="info">The object that holds the serialized object data.</param>
			''' <param name="context">The contextual information about the source or destination.</param>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			 ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Represents the exception thrown when the record was changed by another user.
		''' </summary>
		<Serializable()> _
		Public Class SnippetsDataChangedException
			Inherits Deklarit.DataChangedException

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataChangedException"/> class. 
			''' </summary>
			Public Sub New()
				MyBase.New()
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataChangedException"/> class with a specified message that describes the exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataChangedException"/> class with a specified error message and a reference to inner exception that is the cause of this exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			''' <param name="inner">The exception that is the cause of the current exception. If the innerException parameter is not a null reference, the current exception is raised in a catch block that handles the inner exception.</param>
			Public Sub New(ByVal message As String, ByVal inner As System.Exception)
				MyBase.New(message, inner)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDataChangedException"/> class with serialized data. 
			''' </summary>
			''' <param name="info">The object that holds the serialized object data.</param>
			''' <param name="context">The contextual information about the source or destination.</param>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			 ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Represents the exception thrown when a record with the same key already exists.
		''' </summary>
		<Serializable()> _
		Public Class SnippetsDuplicateKeyException
			Inherits Deklarit.DuplicateKeyException

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDuplicateKeyException"/> class. 
			''' </summary>
			Public Sub New()
				MyBase.New()
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDuplicateKeyException"/> class with a specified message that describes the exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			Public Sub New(ByVal message As String)
				MyBase.New(message)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDuplicateKeyException"/> class with a specified error message and a reference to inner exception that is the cause of this exception. 
			''' </summary>
			''' <param name="message">The error message that explains the reason for the exception.</param>
			''' <param name="inner">The exception that is the cause of the current exception. If the innerException parameter is not a null reference, the current exception is raised in a catch block that handles the inner exception.</param>
			Public Sub New(ByVal message As String, ByVal inner As System.Exception)
				MyBase.New(message, inner)
			End Sub

			''' <summary>
			''' Initializes a new instance of the <see cref="SnippetsDuplicateKeyException"/> class with serialized data. 
			''' </summary>
			''' <param name="info">The object that holds the serialized object data.</param>
			''' <param name="context">The contextual information about the source or destination.</param>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
			 ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

#End Region

#Region "Variables Declaration"

		Private RcdFound134 As Short
		Private IsModified As Short
		Private recordCount As Integer
		Private scmdbuf As String
		Private m_WhereString As String
		Private _Gxremove As Boolean

		''' <summary>
		''' Represents the SQL Server Data Store.
		''' </summary>
		''' <remarks>
		''' Any command (create table, insert, update, delete, select, etc.) is issued against the database through this Data Store.
		''' </remarks>
		Private dsDefault As Deklarit.Data.DataStore

		''' <summary>
		''' The resource manager variable.
		''' </summary>
		Private resourceManager As Resources.ResourceManager

		''' <summary>
		''' The tables resource manager variable.
		''' </summary>
		Private resourceManagerTables As Resources.ResourceManager

		''' <summary>
		''' Represents the default connection.
		''' </summary>
		Private connDefault As Deklarit.Data.ReadWriteConnection

		''' <summary>
		''' Represents the default command.
		''' </summary>
		Private cmSnippetsSelect1 As Deklarit.Data.ReadWriteCommand

		''' <summary>
		''' Represents the default SELECT data reader.
		''' </summary>
		Private SnippetsSelect1 As System.Data.IDataReader

		''' <summary>
		''' Represents the default command.
		''' </summary>
		Private cmSnippetsSelect4 As Deklarit.Data.ReadWriteCommand

		''' <summary>
		''' Represents the default SELECT data reader.
		''' </summary>
		Private SnippetsSelect4 As System.Data.IDataReader

		Private Gx_mode As System.Data.StatementType
		Private sMode134 As System.Data.StatementType
		Dim m__SnippetDescriptionOriginal As System.Object
		Dim m__SnippetTextOriginal As System.Object

#End Region

#Region "Initialize Methods"

		''' <summary>
		''' Initializes the object.
		''' </summary>
		''' <remarks>Must be called at the beginning of any operation.</remarks>
		Private Sub InitializeMembers()
			SnippetsSet = New SnippetsDataSet
			Initialize()
			' A new DataStore is created for every operation because Cleanup disposes it at the
			' end of each one.
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub
#End Region


		Public Property Transaction() As System.Data.IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property


		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				' The setter ignores its value; Passthrough is always returned.
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
			End Set
		End Property


		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				' The setter ignores its value; Ignore is always returned.
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
			End Set
		End Property


		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				' A new empty collection is returned on each call, so mappings added to it are not
				' kept.
				Dim tblMapping As New System.Data.Common.DataTableMappingCollection()
				Return tblMapping
			End Get
		End Property


		''' <summary>
		''' Retrieves the data schema (<see cref="DataTable"/> object) in the data set (<see cref="DataSet"/> object). 
		''' </summary>
		''' <param name="dataSet">The DataSet object which must be filled with the DataTable object.</param>
		''' <param name="schemaType">A SchemaType value.</param>
		''' <returns>DataTable[]: A DataTable object array.</returns>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			Dim DeklaritTables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(DeklaritTables, 0)
			Return DeklaritTables
		End Function

		Public Overridable Function Fill(ByVal dataSet As SnippetsDataSet, ByVal dataRecord As IDataRecord) As Integer
			' The record's SnippetGUID column must hold a value convertible to Guid.
			Return Fill(dataSet, dataRecord("SnippetGUID"))
		End Function

		Public Overridable Function Fill(ByVal dataSet As SnippetsDataSet, ByVal dataRecord As DataRow) As Integer
			' The row's SnippetGUID column must hold a value convertible to Guid.
			Return Fill(dataSet, dataRecord("SnippetGUID"))
		End Function

		Public Overridable Function Fill(ByVal dataSet As SnippetsDataSet, ByVal snippetGUID As Guid) As Integer Implements ISnippetsDataAdapter.Fill

			If Not (FillBySnippetGUID(dataSet, snippetGUID)) Then
				Throw New SnippetsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
					resourceManager.GetString("inex"), resourceManagerTables.GetString("Snippets")))
			Else
				Return 0
			End If

		End Function

		Public Overridable Function Fill(ByVal dataSet As SnippetsDataSet) As Integer Implements ISnippetsDataAdapter.Fill
			'Use command object if set
			If (Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing) Then
				' GetFillParameters must have been called and the first parameter's Value set to
				' something that parses as a GUID. A missing record raises
				' SnippetsNotFoundException, and the count returned here is always 0.
				Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))
			Else
				Try

					InitializeMembers()

					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					SnippetsSet = dataSet
					' Row 0 with maxRows -1 loads the whole table.
					LoadChildSnippets(0, -1)
					dataSet.AcceptChanges()

				Finally
					Cleanup()
				End Try
			End If

			Return 0
		End Function

		Public Overridable Function FillBySnippetGUID(ByVal dataSet As SnippetsDataSet, ByVal snippetGUID As Guid) As Boolean Implements ISnippetsDataAdapter.FillBySnippetGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				SnippetsSet = dataSet
				rowSnippets = SnippetsSet.Snippets.NewSnippetsRow

				' This detached row carries the key for the query. ScanLoadSnippets then overwrites it
				' with the loaded values, and it is added to the table.
				rowSnippets.SnippetGUID = snippetGUID

				LoadBySnippetGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			' RcdFound134 is nonzero only when at least one row matched the key.
			If RcdFound134 = 0 Then
				Return False
			Else
				Return True
			End If

		End Function

		Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ISnippetsDataAdapter.Fill

			SnippetsSet = TryCast(dataSet, SnippetsDataSet)
			If (Not SnippetsSet Is Nothing) Then
				Return Fill(SnippetsSet)
			Else
				SnippetsSet = New SnippetsDataSet
				Fill(SnippetsSet)
				dataSet.Merge(SnippetsSet)
				Return 0
			End If
		End Function

		Public Overridable Function FillPage(ByVal dataSet As SnippetsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISnippetsDataAdapter.FillPage

			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				SnippetsSet = dataSet

				LoadChildSnippets(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0

		End Function

		Public Overridable Function GetRecordCount() As Integer Implements ISnippetsDataAdapter.GetRecordCount

			Try
				InitializeMembers()
				GetRecordCount = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try

		End Function

		Private Function GetInternalRecordCount() As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' NOLOCK reads without shared locks. The count does not wait on writers and can
			' include uncommitted rows.
			cmSnippetsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Snippets] WITH (NOLOCK) ", False)
			SnippetsSelect1 = cmSnippetsSelect1.FetchData()
			' COUNT(*) always returns one row, so this branch covers only a null value.
			If SnippetsSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = SnippetsSelect1.GetInt32(0)
			End If
			SnippetsSelect1.Close()
			Return recordCount

		End Function

		''' <summary>
		''' Gets the list of <see cref="System.Data.Common.DbParameter"/> objects used in the Fill statements.
		''' </summary>
		''' <returns>An array of <see cref="System.Data.IDataParameter"/> objects with the fill parameters.</returns>
		''' <remarks>See <see cref="System.Data.IDataAdapter.Fill"/> documentation to obtain more information about these parameters.</remarks>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
			' The parameter is created once and then reused. Callers set its Value before calling
			' Fill.
			If (Me.fillDataParameters Is Nothing) Then
				Dim factory As Data.Common.DbProviderFactory = Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim param1 As Data.Common.DbParameter = factory.CreateParameter
				param1.ParameterName = "SnippetGUID"
				param1.DbType = System.Data.DbType.Guid

				Me.fillDataParameters = New System.Data.Common.DbParameter() {param1}
			End If

			Return Me.fillDataParameters
		End Function

		Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, ISnippetsDataAdapter.Update


			Dim typedSet As SnippetsDataSet = CType(dataSet, SnippetsDataSet)
			InitializeMembers()

			SnippetsSet = typedSet
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If Not (SnippetsSet Is Nothing) Then
				Try
					' All changed rows are written inside one transaction. An exception on any row
					' rolls back every row written in this call and is rethrown.
					connDefault.BeginTransaction()

					For Each rowSnippets In SnippetsSet.Snippets
						' Unchanged rows are skipped. Added, modified and deleted rows go through
						' ReadRowSnippets first, so Gx_mode and the original values match the row.
						If (Deklarit.Data.Helpers.IsRowChanged(rowSnippets)) Then
							ReadRowSnippets()
							If rowSnippets.RowState = DataRowState.Added Then
								InsertSnippets()
							Else
								If _Gxremove Then
									Delete()
								Else
									UpdateSnippets()
								End If
							End If
						End If
					Next

					connDefault.Commit()
					dataSet.AcceptChanges()


				Catch ex As Exception
					connDefault.Rollback()
					Throw ex
				Finally
					Cleanup()
				End Try
			Else
				' A null data set raises ArgumentException, and nothing is written.
				Cleanup()
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
			End If
			Return 0

		End Function

		Private Sub LoadRowSnippets()
			AddRowSnippets()
		End Sub

		Private Sub ReadRowSnippets()
			Gx_mode = Deklarit.Utils.Mode.FromRowState(rowSnippets.RowState)

			If rowSnippets.RowState <> DataRowState.Added Then
				m__SnippetDescriptionOriginal = rowSnippets("SnippetDescription", DataRowVersion.Original)
				m__SnippetTextOriginal = rowSnippets("SnippetText", DataRowVersion.Original)

			Else
				' Added rows have no Original version. Inserts skip the concurrency check, so
				' these values are never compared.
				m__SnippetDescriptionOriginal = rowSnippets("SnippetDescription")
				m__SnippetTextOriginal = rowSnippets("SnippetText")

			End If

			' This is taken from the row's state before the clone replaces rowSnippets.
			_Gxremove = (rowSnippets.RowState = DataRowState.Deleted)

			If _Gxremove Then
				' The current version of a deleted row cannot be read. The original version is
				' cloned so the key and values stay readable for the check, the DELETE and the
				' events.
				rowSnippets = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowSnippets), SnippetsDataSet.SnippetsRow)
			End If
		End Sub

		Private Sub GetByPrimaryKey()
			Dim cmd As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [SnippetGUID], [SnippetDescription], [SnippetText] FROM [Snippets] WITH (NOLOCK) WHERE [SnippetGUID] = @SnippetGUID ", False)

			' Parameters are added only when the command has none, so a command that already
			' carries them does not get duplicates.
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", System.Data.DbType.Guid))
			End If
			cmd.SetParameter(0, rowSnippets("SnippetGUID"))
			Dim reader As IDataReader = cmd.FetchData()
			If cmd.HasMoreRows Then
				RcdFound134 = 1
				rowSnippets("SnippetGUID") = dsDefault.Db.GetGuid(reader, 0)
				rowSnippets("SnippetDescription") = dsDefault.Db.GetString(reader, 1)
				rowSnippets("SnippetText") = dsDefault.Db.GetString(reader, 2)
				sMode134 = Gx_mode
				Gx_mode = System.Data.StatementType.Select
				Gx_mode = sMode134
			Else
				RcdFound134 = 0
			End If
			reader.Close()
		End Sub

		Private Sub CheckOptimisticConcurrencySnippets()
			' New rows have no stored version to compare against, so inserts skip this check.
			If Gx_mode <> System.Data.StatementType.Insert Then
				Dim cmd As Deklarit.Data.ReadWriteCommand = _
					connDefault.GetCommand("SELECT [SnippetGUID], [SnippetDescription], [SnippetText] FROM [Snippets] WITH (UPDLOCK) WHERE [SnippetGUID] = @SnippetGUID ", False)

				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", System.Data.DbType.Guid))
				End If
				cmd.SetParameter(0, rowSnippets("SnippetGUID"))
				Dim reader As IDataReader = cmd.FetchData()

				' The lock test comes before the comparison, so a locked row is reported as locked
				' rather than as changed.
				If cmd.Locked Then
					reader.Close()
					Throw New SnippetsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), _
							resourceManagerTables.GetString("Snippets")))
				End If

				' A missing row counts as changed, as does any column that differs from the
				' Original values taken in ReadRowSnippets. The UPDLOCK on this read holds the row
				' until the transaction ends, so no other writer can change it between this check
				' and the write.
				If (Not cmd.HasMoreRows) OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__SnippetDescriptionOriginal, dsDefault.Db.GetString(reader, 1))) OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__SnippetTextOriginal, dsDefault.Db.GetString(reader, 2))) Then
					reader.Close()

					Throw New SnippetsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), _
						resourceManagerTables.GetString("Snippets")))

				End If
				reader.Close()
			End If

		End Sub


		Private Sub InsertSnippets()

			CheckOptimisticConcurrencySnippets()
			' SnippetsUpdating is raised after the concurrency check and before the statement.
			' Parameter values are read from rowSnippets after the event, so a handler's edits to
			' the row's fields are what get written.
			AfterConfirmSnippets()
			Dim cmd As Deklarit.Data.ReadWriteCommand = _
				connDefault.GetCommand("INSERT INTO [Snippets] ([SnippetGUID], [SnippetDescription], [SnippetText]) VALUES (@SnippetGUID, @SnippetDescription, @SnippetText)", False)

			If cmd.IDbCommand.Parameters.Count = 0 Then
				' Parameter order must match the SetParameter indexes below. SnippetDescription is
				' limited to 100 characters.
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", System.Data.DbType.Guid))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetDescription", System.Data.DbType.AnsiString, 100))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetText", System.Data.DbType.AnsiString))
			End If
			' With DupKey in the error mask, a duplicate SnippetGUID is reported through
			' cmd.DupKey after execution and raised as SnippetsDuplicateKeyException.
			cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.DupKey
			cmd.SetParameter(0, rowSnippets("SnippetGUID"))
			cmd.SetParameter(1, rowSnippets("SnippetDescription"))
			cmd.SetParameter(2, rowSnippets("SnippetText"))
			cmd.ExecuteStmt()
			' SnippetsUpdated is raised only when the insert did not hit a duplicate key.
			If cmd.DupKey Then
				Throw New SnippetsDuplicateKeyException(resourceManager.GetString("noupdate"))
			Else
				OnSnippetsUpdated(New SnippetsEventArgs(rowSnippets, System.Data.StatementType.Insert))
			End If

			EndLevelSnippets()
		End Sub

		Private Sub UpdateSnippets()

			CheckOptimisticConcurrencySnippets()
			AfterConfirmSnippets()
			Dim cmd As Deklarit.Data.ReadWriteCommand = _
				connDefault.GetCommand("UPDATE [Snippets] SET [SnippetDescription]=@SnippetDescription, [SnippetText]=@SnippetText  WHERE [SnippetGUID] = @SnippetGUID", False)

			If cmd.IDbCommand.Parameters.Count = 0 Then
				' In the UPDATE the key parameter comes last, matching its position in the WHERE
				' clause and index 2 below.
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetDescription", System.Data.DbType.AnsiString, 100))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetText", System.Data.DbType.AnsiString))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", System.Data.DbType.Guid))
			End If
			cmd.SetParameter(0, rowSnippets("SnippetDescription"))
			cmd.SetParameter(1, rowSnippets("SnippetText"))
			cmd.SetParameter(2, rowSnippets("SnippetGUID"))
			cmd.ExecuteStmt()

			OnSnippetsUpdated(New SnippetsEventArgs(rowSnippets, System.Data.StatementType.Update))

			EndLevelSnippets()
		End Sub

		Private Sub Delete()

			' Gx_mode is set explicitly so the concurrency check runs and SnippetsUpdating reports
			' a Delete.
			Gx_mode = System.Data.StatementType.Delete
			CheckOptimisticConcurrencySnippets()
			AfterConfirmSnippets()
			Dim cmd As Deklarit.Data.ReadWriteCommand = _
				connDefault.GetCommand("DELETE FROM [Snippets]  WHERE [SnippetGUID] = @SnippetGUID", False)

			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", System.Data.DbType.Guid))
			End If
			' Row existence was already confirmed under UPDLOCK by the concurrency check, before
			' this statement runs.
			cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.NoDataFound
			cmd.SetParameter(0, rowSnippets("SnippetGUID"))
			cmd.ExecuteStmt()

			OnSnippetsUpdated(New SnippetsEventArgs(rowSnippets, System.Data.StatementType.Delete))

			rowSnippets.Delete()
			sMode134 = Gx_mode
			Gx_mode = System.Data.StatementType.Delete
			EndLevelSnippets()
			Gx_mode = sMode134
		End Sub

		Private Sub EndLevelSnippets()
			IsModified = 0
		End Sub

		Private Sub ScanBySnippetGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[SnippetGUID] = @SnippetGUID"

			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString134 & "  FROM [Snippets] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[SnippetGUID]"
				Else
					' For a page past the first, rows are numbered by SnippetGUID and kept where
					' the number falls in startRow+1 to startRow+maxRows. For example, startRow 20
					' and maxRows 10 keep rows 21 to 30. The extra DK_PAGENUM column comes after
					' the three selected columns, so reading ordinals 0 to 2 is unaffected.
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString134 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[SnippetGUID] ) AS DK_PAGENUM   FROM [Snippets] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If

			Else
				scmdbuf = "SELECT " & m_SelectString134 & " FROM [Snippets] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[SnippetGUID] "
			End If

			cmSnippetsSelect4 = connDefault.GetCommand(scmdbuf, False)

			If cmSnippetsSelect4.IDbCommand.Parameters.Count = 0 Then
				cmSnippetsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", System.Data.DbType.Guid))
			End If
			cmSnippetsSelect4.SetParameter(0, rowSnippets("SnippetGUID"))
			SnippetsSelect4 = cmSnippetsSelect4.FetchData()

			' RcdFound134 is reset before the first row is checked. ScanLoadSnippets sets it to 1
			' only if FetchData returned a row.
			RcdFound134 = 0
			ScanLoadSnippets()

			LoadDataSnippets(maxRows)
		End Sub


		Private Sub ScanStartSnippets(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""

			' A negative maxRows means no limit. A maxRows of 0 produces TOP 0 and loads nothing.
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString134 & "  FROM [Snippets] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[SnippetGUID]"
				Else
					' Same paging rule as the keyed scan: startRow 20 and maxRows 10 return rows
					' 21 to 30 in SnippetGUID order.
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString134 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[SnippetGUID] ) AS DK_PAGENUM   FROM [Snippets] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If

			Else
				scmdbuf = "SELECT " & m_SelectString134 & " FROM [Snippets] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[SnippetGUID] "
			End If

			cmSnippetsSelect4 = connDefault.GetCommand(scmdbuf, False)
			SnippetsSelect4 = cmSnippetsSelect4.FetchData()

			' Same reset as in the keyed scan; only a fetched row sets RcdFound134 to 1.
			RcdFound134 = 0
			ScanLoadSnippets()

			LoadDataSnippets(maxRows)
		End Sub


		Private Sub ScanNextSnippets()
			' HasMoreRows is refreshed from Read so ScanLoadSnippets stops at the end of the
			' reader.
			cmSnippetsSelect4.HasMoreRows = SnippetsSelect4.Read()
			RcdFound134 = 0
			ScanLoadSnippets()
		End Sub


		Private Sub ScanLoadSnippets()
			Gx_mode = System.Data.StatementType.Select
			If cmSnippetsSelect4.HasMoreRows Then
				RcdFound134 = 1
				rowSnippets("SnippetGUID") = dsDefault.Db.GetGuid(SnippetsSelect4, 0)
				rowSnippets("SnippetDescription") = dsDefault.Db.GetString(SnippetsSelect4, 1)
				rowSnippets("SnippetText") = dsDefault.Db.GetString(SnippetsSelect4, 2)

			End If

		End Sub

		Private Sub ScanEndSnippets()
			SnippetsSelect4.Close()
		End Sub

		Private Sub AfterConfirmSnippets()

			' The event carries Gx_mode, which is Insert, Update or Delete from ReadRowSnippets or
			' Delete().
			OnSnippetsUpdating(New SnippetsEventArgs(rowSnippets, Gx_mode))


		End Sub


		Private Sub CreateNewRowSnippets()
			rowSnippets = SnippetsSet.Snippets.NewSnippetsRow
		End Sub

		Private Sub LoadChildSnippets(ByVal startRow As Integer, ByVal maxRows As Integer)

			CreateNewRowSnippets()

			' BeginLoadData suspends constraints and notifications while rows are added. The
			' caller's EnforceConstraints setting is saved here and put back after EndLoadData.
			Dim bEnforced As Boolean = SnippetsSet.EnforceConstraints
			SnippetsSet.Snippets.BeginLoadData()
			ScanStartSnippets(startRow, maxRows)
			SnippetsSet.Snippets.EndLoadData()
			SnippetsSet.EnforceConstraints = bEnforced
		End Sub

		Private Sub LoadDataSnippets(ByVal maxRows As Integer)

			Dim Count As Integer = 0

			If (RcdFound134 <> 0) Then
				ScanLoadSnippets()
				' Count is compared for equality with maxRows, so a maxRows of -1 is never reached
				' and every remaining row is loaded.
				Do While (RcdFound134 <> 0) AndAlso Count <> maxRows
					Count += 1
					' The row is added to the table before a fresh one is created. Reusing the
					' same row object for the next read would overwrite data that is already
					' loaded.
					LoadRowSnippets()
					CreateNewRowSnippets()
					ScanNextSnippets()
				Loop
			End If

			' The last ScanNextSnippets call leaves RcdFound134 at 0 when the reader runs out. It
			' is set back to 1 here so callers such as FillBySnippetGUID can see that at least one
			' row was loaded.
			If Count > 0 Then
				RcdFound134 = 1
			End If

			ScanEndSnippets()

			' Afterwards, rowSnippets refers to the last loaded row. If nothing was loaded, it
			' stays the detached row from CreateNewRowSnippets.
			If SnippetsSet.Snippets.Count > 0 Then
				rowSnippets = SnippetsSet.Snippets.Item(SnippetsSet.Snippets.Count - 1)
			End If

		End Sub

		Private Sub LoadBySnippetGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim bEnforced As Boolean = SnippetsSet.EnforceConstraints
			SnippetsSet.Snippets.BeginLoadData()
			ScanBySnippetGUID(startRow, maxRows)
			SnippetsSet.Snippets.EndLoadData()
			SnippetsSet.EnforceConstraints = bEnforced

			If SnippetsSet.Snippets.Count > 0 Then
				rowSnippets = SnippetsSet.Snippets.Item(SnippetsSet.Snippets.Count - 1)
			End If
		End Sub

		Private Sub AddRowSnippets()
			SnippetsSet.Snippets.AddSnippetsRow(rowSnippets)
		End Sub


		Private Sub OnSnippetsUpdated(ByVal e As SnippetsEventArgs)
			RaiseEvent SnippetsUpdated(Me, e)
		End Sub

		Private Sub OnSnippetsUpdating(ByVal e As SnippetsEventArgs)
			RaiseEvent SnippetsUpdating(Me, e)
		End Sub

		''' <summary>
		''' Releases the resources allocated for the current command.
		''' </summary>
		Protected Sub Cleanup()
			' After this, a new operation needs InitializeMembers before using the connection
			' again.
			Me.dsDefault.Dispose()
		End Sub

		''' <summary>
		''' Initializes resources allocated by the current command to the initial state.
		''' </summary>
		Private Sub Initialize()
			Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
			Me.resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

			RcdFound134 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__SnippetDescriptionOriginal = New System.Object
			m__SnippetTextOriginal = New System.Object
			IsModified = 0
			m_WhereString = ""

			' When no transaction was assigned, the one stored in the named thread slot is used.
			' Once assigned, it stays for later calls on this instance.
			If Me.Transaction Is Nothing Then
				Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If
		End Sub

		''' <summary>
		''' Represents the method that will handle the <see cref="SnippetsUpdated"/> and the <see cref="SnippetsUpdating"/> events.
		''' </summary>
		Public Delegate Sub SnippetsUpdateEventHandler(ByVal sender As Object, ByVal e As SnippetsEventArgs)
	End Class

End Namespace
