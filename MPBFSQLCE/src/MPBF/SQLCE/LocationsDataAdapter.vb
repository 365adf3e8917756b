' Reads and writes rows of the Locations table in a SQL Server Compact database, moving them
' between the database and a typed LocationsDataSet through the IDataAdapter contract. Every
' public fill, count or update call first runs InitializeMembers to build a fresh DataStore and
' reset the per-call fields, opens a connection from it, and ends by disposing that store in
' Cleanup. Reads go through one shared forward cursor, cmLocationsSelect4 and LocationsSelect4: a
' Scan method opens it, ScanLoadLocations copies the current record into rowLocations,
' LoadDataLocations skips and collects records for paging, and ScanEndLocations closes it. Update
' walks the changed rows inside one transaction and sends each to InsertLocations, UpdateLocations
' or Delete, raising LocationsUpdating before and LocationsUpdated after each statement. Because
' rowLocations, Rcdfound46, Gx_mode, the connection and the commands all live in fields, one
' instance carries the state of a single call at a time.
#If TargetDB <> "DB2" Then
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports System.Globalization
Imports System.Resources
Imports System.Reflection

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.SqlClient
Imports Deklarit.Utils

Namespace MPBF.SQLCE

 	''' <summary>
 	''' The nested event-args, exception and delegate types below belong to this adapter; callers
 	''' catch the exception types to tell a missing row, a duplicate key, a missing postcode and a
 	''' blocked delete apart.
 	''' </summary>
 	Public Class LocationsDataAdapter
		Implements IDataAdapter
		Implements ILocationsDataAdapter

		''' <summary>
		''' Typed set the current call reads into or writes from; each public entry replaces it with
		''' the caller's set after InitializeMembers has made a throwaway one.
		''' </summary>
		Private LocationsSet As LocationsDataSet
		''' <summary>
		''' Transaction handed to GetReadWriteConnection; when it is unset, Initialize takes one
		''' from the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The row being worked on: a detached row that a scan fills before it is added to the
        ''' table, or the changed row Update is handling. Key-based fills also seed it with the
        ''' search value, which the scan reads back as its parameter.
        ''' </summary>
        Private rowLocations As LocationsDataSet.LocationsRow
		''' <summary>
		''' Created lazily by GetFillParameters; if the caller gives its single LocationID parameter
		''' a value, Fill(LocationsDataSet) loads only that location.
		''' </summary>
		Private fillDataParameters As SqlCeParameter()
		''' <summary>
		''' Column list shared by every scan query; its order matches ordinals 0 to 12 read by
		''' ScanLoadLocations, so a column added or moved here must be changed there too.
		''' </summary>
		Private ReadOnly m_SelectString46 As String = "TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID]"

		''' <summary>
		''' WHERE clause of the latest scan; empty means all rows.
		''' </summary>
		Private m_WhereString As String
		''' <summary>
		''' True while Update handles a row whose state was Deleted; set by ReadRowLocations and
		''' tested by Update to choose Delete.
		''' </summary>
		Private _Gxremove As Boolean
		''' <summary>
		''' Source of connections for the current call; rebuilt by InitializeMembers and disposed by
		''' Cleanup.
		''' </summary>
		Private dsDefault As DataStore
		''' <summary>
		''' Statement kind of the current row, derived from its RowState and passed to
		''' LocationsUpdating handlers.
		''' </summary>
		Private Gx_mode As StatementType
		''' <summary>
		''' Holds Gx_mode while Delete changes it, so the value can be put back afterwards.
		''' </summary>
		Private sMode46 As StatementType
		''' <summary>
		''' Values captured by ReadRowLocations before a row is written: the Original version for
		''' modified or deleted rows, the current values for added rows. Initialize resets them to
		''' placeholder objects.
		''' </summary>
		Private m__LocationColourOriginal As Object
		Private m__LocationNextInvoiceNumberOriginal As Object
		Private m__LocationNextPaymentNumberOriginal As Object
		Private m__LocationOriginal As Object
		Private m__LocationAddressLine1Original As Object
		Private m__LocationAddressLine2Original As Object
		Private m__LocationPhoneOriginal As Object
		Private m__LocationEmailOriginal As Object
		Private m__LocationFaxOriginal As Object
		Private m__LocationInactiveOriginal As Object
		Private m__LocationAbbreviationOriginal As Object
		Private m__PostcodeGUIDOriginal As Object

		''' <summary>
		''' Resets the adapter for a new call: a throwaway typed set, cleared per-call fields via
		''' Initialize, and a new DataStore bound to the configured connection string and the
		''' transaction slot name. Initialize runs first so the Transaction property is resolved
		''' before any connection is requested; each call here is paired with Cleanup, which
		''' disposes the store.
		''' </summary>
		Private Sub InitializeMembers
			LocationsSet = New LocationsDataSet()
			Me.Initialize
			dsDefault = New DataStore(new Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

		''' <summary>
		''' Setting this before a call makes fills, counts and updates run on that transaction's
		''' connection; the value stays set across later calls on the same instance.
		''' </summary>
		Public Property Transaction As IDbTransaction Implements ILocationsDataAdapter.Transaction
			Get
				Return daCurrentTransaction
			End Get

			Set
				daCurrentTransaction = value
			End Set
		End Property

		''' <summary>
		''' Always reports Passthrough; the setter discards any value it is given.
		''' </summary>
		Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set
			End Set
		End Property

		''' <summary>
		''' Always reports Ignore; the setter discards any value it is given.
		''' </summary>
		Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set
			End Set
		End Property

		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
                ' A new, empty collection is returned on each read, so mappings added to it are
                ' not kept.
                Return New DataTableMappingCollection()
			End Get
		End Property

		' Let FillSchema return array of DataTables instead of filling DataSet.
        Public Overridable Function FillSchema(dataSet As DataSet,
                                                   schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            ' Sizes the array to the set's table count and copies the existing tables into it;
            ' schemaType is not consulted and the set itself is left unchanged.
            Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
		End Function

		' Populates a LocationsDataSet.Locations records
		Public Overridable Function Fill(ByVal dataSet As LocationsDataSet, ByVal dataRecord As IDataRecord) As Integer
			' Reads LocationID from the record and delegates to the key-based Fill, so the same
			' not-found exception applies; a DBNull or non-numeric value fails the CInt
			' conversion.
			Return Fill(dataSet, CInt(dataRecord("LocationID")))
		End Function

		' Populates a LocationsDataSet.Locations records
		Public Overridable Function Fill(ByVal dataSet As LocationsDataSet, ByVal dataRecord As DataRow) As Integer
			' Same as the IDataRecord overload but for a DataRow, reading the current LocationID
			' value.
			Return Fill(dataSet, CInt(dataRecord("LocationID")))
		End Function

		' Populates a LocationsDataSet.Locations record. 
		' Throws LocationsNotFoundException when no record is found.
		Public Overridable Function Fill(ByVal dataSet As LocationsDataSet, ByVal locationID As Integer) As Integer Implements ILocationsDataAdapter.Fill
			' FillByLocationID adds the row to dataSet when found; a False result becomes
			' LocationsNotFoundException, its message formatted from the inex resource and the
			' localised table name.
			If Not FillByLocationID(dataSet, locationID) Then
				Throw New LocationsNotFoundException(String.Format(CultureInfo.InvariantCulture, (resourceManager.GetString("inex")), ResourceManagerTables.GetString("Location")))
			End If

			' The return value is always 0, not a row count.
			Return (0)
		End Function
        
		' Populates a LocationsDataSet.
		Public Overridable Function Fill(ByVal dataSet As LocationsDataSet) As Integer Implements ILocationsDataAdapter.Fill
				' With a LocationID value set through GetFillParameters, loads just that location
				' and throws if it is absent; otherwise loads every row ordered by LocationID.
				If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
					Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
                Else
                    ' Cleanup sits in Finally so the DataStore is disposed even when the read
                    ' throws.
                    Try
                        Me.InitializeMembers
                        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                        ' Replaces the throwaway set made by InitializeMembers, so loaded rows go
                        ' into the caller's set.
                        Me.LocationsSet = dataSet
                        ' Start row 0 and max rows -1: nothing is skipped and, because the loaded
                        ' count never equals -1, every row is read.
                        Me.LoadChildLocations(0,-1)
                        ' Marks the loaded rows Unchanged, so a later Update sees no pending edits
                        ' for them.
                        dataSet.AcceptChanges
                    Finally
                        Me.Cleanup
                    End Try
                End If

			Return (0)
		End Function

		''' <summary>
		''' Returns True when a row with this key was read and added to dataSet, False when none
		''' matched. The answer comes from Rcdfound46, a field that keeps its value after Cleanup
		''' has run.
		''' </summary>
		Public Overridable Function FillByLocationID(dataSet As LocationsDataSet, locationID As Integer) As Boolean Implements ILocationsDataAdapter.FillByLocationID
            Me.InitializeMembers
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.LocationsSet = dataSet                    
                ' The new row only carries the key for ScanByLocationID's parameter;
                ' LoadDataLocations adds it to the table once the scan has filled its columns, and
                ' never adds it when nothing matches.
                rowLocations = LocationsSet.Locations.NewLocationsRow()
                rowLocations.LocationID = locationID

                Me.LoadByLocationID(0,-1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try            
            ' Rcdfound46 is 1 after LoadDataLocations kept at least one row, so the key existed.
            If RcdFound46 = 0 Then
                Return False
            else
                Return True
            End If
		End Function

        ''' <summary>
        ''' Loads every location whose PostcodeGUID equals the argument, ordered by LocationID;
        ''' returns 0 whatever the number of rows loaded.
        ''' </summary>
        Public Overridable Function FillByPostcodeGUID(dataSet As LocationsDataSet, postcodeGUID As GUID) As Integer Implements ILocationsDataAdapter.FillByPostcodeGUID
            Me.InitializeMembers
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.LocationsSet = dataSet
                rowLocations = LocationsSet.Locations.NewLocationsRow()
                ' Seeded so ScanByPostcodeGUID can read the GUID back from the row as its
                ' parameter; the scan then overwrites the row with the first match.
                rowLocations.PostcodeGUID = postcodeGUID

                Me.LoadByPostcodeGUID(0,-1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paging happens in memory: the query returns all matching rows and LoadDataLocations
        ''' discards the first startRow of them, then keeps up to maxRows. For example, startRow 10
        ''' and maxRows 5 reads past ten matches and adds the next five.
        ''' </summary>
        Public Overridable Function FillPageByPostcodeGUID(dataSet As LocationsDataSet,
                                                               postcodeGUID As GUID, startRow As Integer,
                                                               maxRows As Integer) As Integer Implements ILocationsDataAdapter.FillPageByPostcodeGUID
            Me.InitializeMembers
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.LocationsSet = dataSet
                rowLocations = LocationsSet.Locations.NewLocationsRow()
                rowLocations.PostcodeGUID = postcodeGUID

                Me.LoadByPostcodeGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts without filling a set; InitializeMembers creates the store that Cleanup disposes
        ''' in Finally.
        ''' </summary>
        Public Overridable Function GetRecordCountByPostcodeGUID(postcodeGUID As GUID) As Integer Implements ILocationsDataAdapter.GetRecordCountByPostcodeGUID
            Try
                Me.InitializeMembers
                Return (Me.GetInternalRecordCountByPostcodeGUID(postcodeGUID))
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Counts the locations that reference one postcode, on the current connection or
        ''' transaction.
        ''' </summary>
        Private Function GetInternalRecordCountByPostcodeGUID(postcodeGUID As GUID) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmLocationsSelect1 = connDefault.GetNewCommand(
                "SELECT COUNT(*) FROM [Locations] WHERE [PostcodeGUID] = ? ", False)
            ' The parameter is added only when the command has none, so a command that already
            ' carries its list is not given a second copy; the same guard precedes each parameter
            ' list in this class.
            If cmLocationsSelect1.IDbCommand.Parameters.Count = 0 Then
                cmLocationsSelect1.IDbCommand.Parameters.Add(new SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmLocationsSelect1.SetParameterGuid(0, postcodeGUID)
            LocationsSelect1 = cmLocationsSelect1.FetchData
            ' A DBNull count is treated as zero; the reader is closed before returning.
            If LocationsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = LocationsSelect1.GetInt32(0)
            End If
            LocationsSelect1.Close

            Return recordCount
        End Function

		' Populates any type of DataSet.
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ILocationsDataAdapter.Fill
            ' A DataSet that is not a LocationsDataSet is filled through a new typed set and merged.
            Me.LocationsSet = TryCast(dataSet, LocationsDataSet)
            ' A typed set is filled directly and the typed Fill's result returned; both paths
            ' return 0.
            If Not Me.LocationsSet Is Nothing Then
                Return Me.Fill(Me.LocationsSet)
            Else
                ' Filling a fresh typed set and merging it adds the Locations table and its rows
                ' to the caller's set under the typed set's schema.
                Me.LocationsSet = New LocationsDataSet()
                Me.Fill(Me.LocationsSet)
                dataSet.Merge(Me.LocationsSet)

                Return 0
            End If
        End Function

        ''' <summary>
        ''' Same in-memory paging as FillPageByPostcodeGUID, over all locations ordered by
        ''' LocationID.
        ''' </summary>
        Public Overridable Function FillPage(dataSet As LocationsDataSet, startRow As Integer, maxRows As Integer) As Integer Implements ILocationsDataAdapter.FillPage
            Me.InitializeMembers
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.LocationsSet = dataSet
                Me.LoadChildLocations(startRow, maxRows)
                dataSet.AcceptChanges
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts every location; InitializeMembers and Cleanup bracket the query as in the other
        ''' public methods.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements ILocationsDataAdapter.GetRecordCount
            Try
                Me.InitializeMembers
                Return (Me.GetInternalRecordCount())
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Runs COUNT(*) over the whole table; a DBNull result is treated as zero.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmLocationsSelect2 = connDefault.GetNewCommand(
                "SELECT COUNT(*) FROM [Locations] ", False)
            LocationsSelect2 = cmLocationsSelect2.FetchData
            If LocationsSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = LocationsSelect2.GetInt32(0)
            End If
            LocationsSelect2.Close

            Return recordCount
        End Function

        ''' <summary>
        ''' The same array is returned on every call, so a value the caller sets on its LocationID
        ''' parameter persists and steers later Fill(LocationsDataSet) calls.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim parameterLocationID As SqlCeParameter = new SqlCeParameter("LocationID", SqlDbType.Int)
                fillDataParameters = New SqlCeParameter() {parameterLocationID}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Writes every changed row of the Locations table in one database transaction and returns
        ''' 0, not a count of affected rows. A set that is not a LocationsDataSet is rejected with
        ''' ArgumentException after the store is disposed.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ILocationsDataAdapter.Update
            Me.InitializeMembers()

            Me.LocationsSet = TryCast(dataSet,LocationsDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not Me.LocationsSet Is Nothing Then
            Try
                ' All inserts, updates and deletes share this transaction: the first exception
                ' rolls back every statement already sent and is rethrown, and
                ' dataSet.AcceptChanges runs only after the commit, so the set keeps its pending
                ' changes when the write fails.
                connDefault.BeginTransaction()

                For Each rowLocations As LocationsDataSet.LocationsRow In LocationsSet.Locations
                    Me.rowLocations = rowLocations
                    ' Unchanged rows are skipped. The branch follows the row state: Added rows are
                    ' inserted, rows ReadRowLocations flagged as deleted are removed, and the
                    ' remaining changed rows are updated.
                    If Helpers.IsRowChanged(rowLocations) Then
                        ' Must run before the branch: it sets Gx_mode and _Gxremove and, for a
                        ' deleted row, swaps rowLocations for a copy of its original values.
                        Me.ReadRowLocations
                        If Me.rowLocations.RowState = DataRowState.Added Then
                            Me.InsertLocations
                        Else
                            If _Gxremove Then
                                Me.Delete
                            Else
                                Me.UpdateLocations
                            End If
                        End If
                    End If
                Next
                connDefault.Commit
                dataSet.AcceptChanges
            Catch exp as Exception
                connDefault.Rollback
                Throw exp
            Finally
                Me.Cleanup
            End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return (0)
        End Function

        ''' <summary>
        ''' Adds the filled rowLocations to the Locations table; called once per kept record.
        ''' </summary>
        Private Sub LoadRowLocations
            Me.AddRowLocations
        End Sub

		''' <summary>
		''' 1 while the scan cursor sits on a record, 0 when the scan is exhausted or nothing was
		''' found; paging loops and FillByLocationID test it.
		''' </summary>
		Private Rcdfound46 As Short
		Private IsModified As Short
		''' <summary>
		''' Result of the latest count query.
		''' </summary>
		Private Recordcount As Integer
		Private sCmdBuf As String
		''' <summary>
		''' Added rows have no Original version, so their current values are captured instead;
		''' modified and deleted rows give their Original values.
		''' </summary>
		Private Sub ReadRowLocations
            Gx_mode = Mode.FromRowState(rowLocations.RowState)
			If rowLocations.RowState <> DataRowState.Added Then
				m__LocationColourOriginal = rowLocations("LocationColour", DataRowVersion.Original)
				m__LocationNextInvoiceNumberOriginal = rowLocations("LocationNextInvoiceNumber", DataRowVersion.Original)
				m__LocationNextPaymentNumberOriginal = rowLocations("LocationNextPaymentNumber", DataRowVersion.Original)
				m__LocationOriginal = rowLocations("Location", DataRowVersion.Original)
				m__LocationAddressLine1Original = rowLocations("LocationAddressLine1", DataRowVersion.Original)
				m__LocationAddressLine2Original = rowLocations("LocationAddressLine2", DataRowVersion.Original)
				m__LocationPhoneOriginal = rowLocations("LocationPhone", DataRowVersion.Original)
				m__LocationEmailOriginal = rowLocations("LocationEmail", DataRowVersion.Original)
				m__LocationFaxOriginal = rowLocations("LocationFax", DataRowVersion.Original)
				m__LocationInactiveOriginal = rowLocations("LocationInactive", DataRowVersion.Original)
				m__LocationAbbreviationOriginal = rowLocations("LocationAbbreviation", DataRowVersion.Original)
				m__PostcodeGUIDOriginal = rowLocations("PostcodeGUID", DataRowVersion.Original)
			Else
				m__LocationColourOriginal = rowLocations("LocationColour")
				m__LocationNextInvoiceNumberOriginal = rowLocations("LocationNextInvoiceNumber")
				m__LocationNextPaymentNumberOriginal = rowLocations("LocationNextPaymentNumber")
				m__LocationOriginal = rowLocations("Location")
				m__LocationAddressLine1Original = rowLocations("LocationAddressLine1")
				m__LocationAddressLine2Original = rowLocations("LocationAddressLine2")
				m__LocationPhoneOriginal = rowLocations("LocationPhone")
				m__LocationEmailOriginal = rowLocations("LocationEmail")
				m__LocationFaxOriginal = rowLocations("LocationFax")
				m__LocationInactiveOriginal = rowLocations("LocationInactive")
				m__LocationAbbreviationOriginal = rowLocations("LocationAbbreviation")
				m__PostcodeGUIDOriginal = rowLocations("PostcodeGUID")
			End If
			' A deleted row's current values cannot be read through ADO.NET, so the row is
			' replaced by a clone of its original version and Delete takes LocationID from that
			' clone.
			_Gxremove = rowLocations.RowState = DataRowState.Deleted
			If _Gxremove Then
				rowLocations = DirectCast(DataSetUtil.CloneOriginalDataRow(rowLocations), LocationsDataset.LocationsRow) 
			End If
		End Sub
        
		' Check foreign key errors
		Private Sub CheckIntegrityErrorsLocations
			' Runs after an insert or update reported a foreign key error. A non-null, non-empty
			' PostcodeGUID is looked up in Postcode, and PostcodeForeignKeyNotFoundException is
			' thrown when no row matches.
			Dim cmFKCheck as ReadWriteCommand
			Dim dataReader as IDataReader

			' A null or Guid.Empty PostcodeGUID skips the Postcode lookup.
			If Not rowLocations.IsPostcodeGUIDNull() Then

				If Not Guid.Empty.Equals(rowLocations.PostcodeGUID) Then
					cmFKCheck = connDefault.GetNewCommand(
						"SELECT [PostcodeGUID] FROM [Postcode] WHERE [PostcodeGUID] = ? ", False)
					If cmFKCheck.IDbCommand.Parameters.Count = 0 Then
                        cmFKCheck.IDbCommand.Parameters.Add(new SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
					End If
					cmFKCheck.SetParameterGuid(0, rowLocations("PostcodeGUID"))
					dataReader = cmFKCheck.FetchData

					' No Postcode row has this GUID: the reader is closed before the specific
					' exception is thrown.
					If Not cmFKCheck.HasMoreRows Then
						If Not rowLocations.PostcodeGUID.Equals(Guid.Empty) Then
							dataReader.Close
							Throw new PostcodeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, 
							(resourceManager.GetString("inex")), ResourceManagerTables.GetString("Postcode")))
						End If
					End If
					dataReader.Close
				End If
			End If

			Throw new ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End Sub

		' Loads an LocationsDataSet record from LocationsDefault using the Primary Key value.
		Private Sub GetByPrimaryKey
            ' Reads the row whose LocationID equals rowLocations' key into rowLocations, setting
            ' Rcdfound46 to 1, or to 0 when no row matches; ordinals 0 to 12 follow the SELECT
            ' list.
            Dim dataReader As IDataReader
            Dim cmLocationsSelect3 As ReadWriteCommand
            cmLocationsSelect3 = connDefault.GetNewCommand("SELECT [LocationID], [LocationColour], [LocationNextInvoiceNumber], [LocationNextPaymentNumber], [Location], [LocationAddressLine1], [LocationAddressLine2], [LocationPhone], [LocationEmail], [LocationFax], [LocationInactive], [LocationAbbreviation], [PostcodeGUID] FROM [Locations] WHERE [LocationID] = ? ",False)
            If cmLocationsSelect3.IDbCommand.Parameters.Count = 0 Then
                cmLocationsSelect3.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
            End If
            cmLocationsSelect3.SetParameter(0, rowLocations("LocationID"))
            dataReader = cmLocationsSelect3.FetchData
            If cmLocationsSelect3.HasMoreRows Then
                Rcdfound46 = 1
                rowLocations("LocationID") = dsDefault.Db.GetInt32(dataReader, 0)
                rowLocations("LocationColour") = dsDefault.Db.GetInt32(dataReader, 1)
                rowLocations("LocationNextInvoiceNumber") = dsDefault.Db.GetInt32(dataReader, 2)
                rowLocations("LocationNextPaymentNumber") = dsDefault.Db.GetInt32(dataReader, 3)
                rowLocations("Location") = dsDefault.Db.GetString(dataReader, 4)
                rowLocations("LocationAddressLine1") = dsDefault.Db.GetString(dataReader, 5)
                rowLocations("LocationAddressLine2") = dsDefault.Db.GetString(dataReader, 6)
                rowLocations("LocationPhone") = dsDefault.Db.GetString(dataReader, 7)
                rowLocations("LocationEmail") = dsDefault.Db.GetStringNE(dataReader, 8)
                rowLocations("LocationFax") = dsDefault.Db.GetString(dataReader, 9)
                rowLocations("LocationInactive") = dsDefault.Db.GetBoolean(dataReader, 10)
                ' LocationAbbreviation is right-trimmed on every read and write in this class, so
                ' trailing spaces from the three-character column do not reach the typed row or
                ' the table.
                rowLocations("LocationAbbreviation") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 11))
                rowLocations("PostcodeGUID") = dsDefault.Db.GetGuidNE(dataReader, 12)
                sMode46 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode46
            Else
                Rcdfound46 = 0
            End If
            dataReader.Close
		End Sub

		' Inserts a record
		Private Sub InsertLocations
			' Raises LocationsUpdating with Gx_mode before the statement, so handlers see the row
			' before it is written; LocationsUpdated follows only when no exception was thrown.
			Me.AfterConfirmLocations
			Dim cmUpdate as ReadWriteCommand = connDefault.GetNewCommand(
				"INSERT INTO [Locations] ([LocationID], [LocationColour], [LocationNextInvoiceNumber], [LocationNextPaymentNumber], [Location], [LocationAddressLine1], [LocationAddressLine2], [LocationPhone], [LocationEmail], [LocationFax], [LocationInactive], [LocationAbbreviation], [PostcodeGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)

			' Parameters bind to positional ? markers, so they are added and set in the same order
			' as the column list: LocationID first here, last in the UPDATE.
			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationColour", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationNextInvoiceNumber", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationNextPaymentNumber", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("Location", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationAddressLine1", SqlDbType.NVarChar, 200))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationAddressLine2", SqlDbType.NVarChar, 200))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationPhone", SqlDbType.NVarChar, 14))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationEmail", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationFax", SqlDbType.NVarChar, 14))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationInactive", SqlDbType.Bit))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationAbbreviation", SqlDbType.NVarChar, 3))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
			End If

			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.NoRecord
			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.DupKey
			cmUpdate.SetParameter(0, rowLocations("LocationID"))
			cmUpdate.SetParameter(1, rowLocations("LocationColour"))
			cmUpdate.SetParameter(2, rowLocations("LocationNextInvoiceNumber"))
			cmUpdate.SetParameter(3, rowLocations("LocationNextPaymentNumber"))
			cmUpdate.SetParameter(4, rowLocations("Location"))
			cmUpdate.SetParameter(5, rowLocations("LocationAddressLine1"))
			cmUpdate.SetParameter(6, rowLocations("LocationAddressLine2"))
			cmUpdate.SetParameter(7, rowLocations("LocationPhone"))
			cmUpdate.SetParameterString(8, rowLocations("LocationEmail"))
			cmUpdate.SetParameter(9, rowLocations("LocationFax"))
			cmUpdate.SetParameter(10, rowLocations("LocationInactive"))
			cmUpdate.SetParameter(11, StringUtil.ObjectStringRightTrim(rowLocations("LocationAbbreviation")))
			cmUpdate.SetParameterGuid(12, rowLocations("PostcodeGUID"))
			cmUpdate.ExecuteStmt

			' A duplicate LocationID surfaces as LocationsDuplicateKeyException; a foreign key
			' failure is handed to CheckIntegrityErrorsLocations to name the missing parent.
			If cmUpdate.DupKey Then
				Throw New LocationsDuplicateKeyException(resourceManager.GetString("noupdate"))
			ElseIf cmUpdate.ForeignKeyError Then
				CheckIntegrityErrorsLocations
			End If

			OnLocationsUpdated(New LocationsEventArgs(rowLocations, StatementType.Insert))
			Me.EndLevelLocations
		End Sub

		' Updates a record
		Private Sub UpdateLocations
			' LocationID is not changed by the UPDATE; it only selects the row through the WHERE
			' marker, which is why its parameter comes last.
			Me.AfterConfirmLocations
			Dim cmUpdate as ReadWriteCommand = connDefault.GetNewCommand(
				"UPDATE [Locations] SET [LocationColour]=?, [LocationNextInvoiceNumber]=?, [LocationNextPaymentNumber]=?, [Location]=?, [LocationAddressLine1]=?, [LocationAddressLine2]=?, [LocationPhone]=?, [LocationEmail]=?, [LocationFax]=?, [LocationInactive]=?, [LocationAbbreviation]=?, [PostcodeGUID]=?  WHERE [LocationID] = ?", False)

			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationColour", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationNextInvoiceNumber", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationNextPaymentNumber", SqlDbType.Int))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("Location", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationAddressLine1", SqlDbType.NVarChar, 200))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationAddressLine2", SqlDbType.NVarChar, 200))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationPhone", SqlDbType.NVarChar, 14))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationEmail", SqlDbType.NVarChar, 50))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationFax", SqlDbType.NVarChar, 14))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationInactive", SqlDbType.Bit))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationAbbreviation", SqlDbType.NVarChar, 3))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
			End If

			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.NoRecord
			cmUpdate.SetParameter(0, rowLocations("LocationColour"))
			cmUpdate.SetParameter(1, rowLocations("LocationNextInvoiceNumber"))
			cmUpdate.SetParameter(2, rowLocations("LocationNextPaymentNumber"))
			cmUpdate.SetParameter(3, rowLocations("Location"))
			cmUpdate.SetParameter(4, rowLocations("LocationAddressLine1"))
			cmUpdate.SetParameter(5, rowLocations("LocationAddressLine2"))
			cmUpdate.SetParameter(6, rowLocations("LocationPhone"))
			cmUpdate.SetParameterString(7, rowLocations("LocationEmail"))
			cmUpdate.SetParameter(8, rowLocations("LocationFax"))
			cmUpdate.SetParameter(9, rowLocations("LocationInactive"))
			cmUpdate.SetParameter(10, StringUtil.ObjectStringRightTrim(rowLocations("LocationAbbreviation")))
			cmUpdate.SetParameterGuid(11, rowLocations("PostcodeGUID"))
			cmUpdate.SetParameter(12, rowLocations("LocationID"))
			cmUpdate.ExecuteStmt

			' Only foreign key errors are checked after an update; there is no duplicate key
			' branch.
			If cmUpdate.ForeignKeyError Then
				CheckIntegrityErrorsLocations
			End If

			OnLocationsUpdated(New LocationsEventArgs(rowLocations, StatementType.Update))
			Me.EndLevelLocations
		End Sub


		' Delete a record
		Private Sub Delete
			' Gx_mode is forced to Delete so LocationsUpdating reports a delete. The row removed
			' is the clone made in ReadRowLocations, keyed by its original LocationID.
			Gx_mode = StatementType.Delete
			Me.AfterConfirmLocations
			Dim cmDelete As ReadWriteCommand = connDefault.GetNewCommand(
				"DELETE FROM [Locations]  WHERE [LocationID] = ?", False)

			If cmDelete.IDbCommand.Parameters.Count = 0 Then
				cmDelete.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
			End If
			cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.NoRecord
			cmDelete.SetParameter(0, rowLocations("LocationID"))
			cmDelete.ExecuteStmt

			' A foreign key error means another table still refers to this location;
			' CheckDeleteErrorsLocations finds which one and throws.
			If cmDelete.ForeignKeyError Then
				CheckDeleteErrorsLocations
			End If

			OnLocationsUpdated(New LocationsEventArgs(rowLocations, StatementType.Delete))
			rowLocations.Delete
			sMode46 = Gx_mode
			Gx_mode = StatementType.Delete
			Me.EndLevelLocations
			Gx_mode = sMode46
		End Sub

		' Checks delete foreign keyerror
		Private Sub CheckDeleteErrorsLocations
			' Checks the referencing tables in the order ProviderDetails, GeneralLedger,
			' Appointments (through its LabelID column) and throws the exception for the first one
			' holding a row with this LocationID. Each reader is closed before its throw and after
			' a check that finds nothing.
			Dim cmFKCheck as ReadWriteCommand 
            Dim dataReader as IDataReader
            Dim cmFKCheck1 as ReadWriteCommand 
            Dim dataReader1 as IDataReader
            Dim cmFKCheck2 as ReadWriteCommand 
            Dim dataReader2 as IDataReader

            cmFKCheck1 = connDefault.GetNewCommand(
                    "SELECT [ProviderDetailsGUID] FROM [ProviderDetails] WHERE [LocationID] = ? ", False)
                If cmFKCheck1.IDbCommand.Parameters.Count = 0 Then
                    cmFKCheck1.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
                End If
                cmFKCheck1.SetParameter(0, rowLocations("LocationID"))
                dataReader1 = cmFKCheck1.FetchData
                If cmFKCheck1.HasMoreRows Then
                    dataReader1.Close
                    Throw new ProviderDetailsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ProviderDetails"))
                End If
                dataReader1.Close
            cmFKCheck2 = connDefault.GetNewCommand(
                    "SELECT [GLGUID] FROM [GeneralLedger] WHERE [GLLocationID] = ? ", False)
                If cmFKCheck2.IDbCommand.Parameters.Count = 0 Then
                    cmFKCheck2.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
                End If
                cmFKCheck2.SetParameter(0, rowLocations("LocationID"))
                dataReader2 = cmFKCheck2.FetchData
                If cmFKCheck2.HasMoreRows Then
                    dataReader2.Close
                    Throw new GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
                End If
                dataReader2.Close
            cmFKCheck = connDefault.GetNewCommand(
                    "SELECT [AppointmentGUID] FROM [Appointments] WHERE [LabelID] = ? ", False)
                If cmFKCheck.IDbCommand.Parameters.Count = 0 Then
                    cmFKCheck.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
                End If
                cmFKCheck.SetParameter(0, rowLocations("LocationID"))
                dataReader = cmFKCheck.FetchData
                If cmFKCheck.HasMoreRows Then
                    dataReader.Close
                    Throw new AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
                End If
                dataReader.Close
		End Sub

		' End of level processing
		Private Sub EndLevelLocations
			' Clears IsModified once a row has been written.
			IsModified = 0
		End Sub

        ''' <summary>
        ''' startRow and maxRows do not change the query; LoadDataLocations applies them afterwards.
        ''' </summary>
        Private Sub ScanByLocationID(ByVal startRow As Integer, maxRows As Integer)
            
            ' The key is read from rowLocations, which FillByLocationID seeded.
            m_WhereString = " WHERE TM1.[LocationID] = ?"

            Dim cmdBuffLocations As String
            cmdBuffLocations = "SELECT " + m_SelectString46 + _
                      "  FROM [Locations] TM1" + _
                      m_WhereString + _
                      "  ORDER BY TM1.[LocationID] "

            cmLocationsSelect4 = connDefault.GetNewCommand(cmdBuffLocations, False)
            If cmLocationsSelect4.IDbCommand.Parameters.Count = 0 Then
                cmLocationsSelect4.IDbCommand.Parameters.Add(new SqlCeParameter("LocationID", SqlDbType.Int))
            End If
            cmLocationsSelect4.SetParameter(0, rowLocations("LocationID"))
            LocationsSelect4 = cmLocationsSelect4.FetchData

            ' Reset before ScanLoadLocations, which sets it to 1 only when FetchData left the
            ' cursor on a record.
            Rcdfound46 = 0
            Me.ScanLoadLocations()

        End Sub

        Private Sub ScanByPostcodeGUID(ByVal startRow As Integer, maxRows As Integer)
            
            m_WhereString = " WHERE TM1.[PostcodeGUID] = ?"

            Dim cmdBuffLocations As String
            cmdBuffLocations = "SELECT " + m_SelectString46 + _
                      "  FROM [Locations] TM1" + _
                      m_WhereString + _
                      "  ORDER BY TM1.[LocationID] "

            cmLocationsSelect4 = connDefault.GetNewCommand(cmdBuffLocations, False)
            If cmLocationsSelect4.IDbCommand.Parameters.Count = 0 Then
                cmLocationsSelect4.IDbCommand.Parameters.Add(new SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmLocationsSelect4.SetParameterGuid(0, rowLocations("PostcodeGUID"))
            LocationsSelect4 = cmLocationsSelect4.FetchData

            Rcdfound46 = 0
            Me.ScanLoadLocations()

        End Sub

        ''' <summary>
        ''' Opens the unfiltered scan over all locations, ordered by LocationID, and loads its first
        ''' record.
        ''' </summary>
        Private Sub ScanStartLocations(ByVal startRow As Integer, maxRows As Integer)

            m_WhereString = ""

            Dim cmdBuffLocations As String
            cmdBuffLocations = "SELECT " + m_SelectString46 + _
                      "  FROM [Locations] TM1" + _
                      m_WhereString + _
                      "  ORDER BY TM1.[LocationID] "

            cmLocationsSelect4 = connDefault.GetNewCommand(cmdBuffLocations, False)
            LocationsSelect4 = cmLocationsSelect4.FetchData

            Rcdfound46 = 0
			Me.ScanLoadLocations()
		End Sub

		' Process next record in the scan
		Private Sub ScanNextLocations
			' Advances the cursor, records whether a record remains, and copies that record into
			' rowLocations.
			cmLocationsSelect4.HasMoreRows = LocationsSelect4.Read
			Rcdfound46 = 0
			Me.ScanLoadLocations()
		End Sub

		' Skip next record in the scan
		Private Sub SkipNextLocations
			' Moves past a record without copying its values; used to discard the first startRow
			' records.
			cmLocationsSelect4.HasMoreRows = LocationsSelect4.Read
			Rcdfound46 = 0
			If cmLocationsSelect4.HasMoreRows Then
				Rcdfound46 = 1
			End If
		End Sub

		' Loads a records from a LocationsDefault select
		Private Sub ScanLoadLocations
            ' Copies the cursor's current record into rowLocations by ordinal; when the cursor is
            ' past the end nothing is copied and Rcdfound46 keeps the 0 its caller set.
            Gx_mode = StatementType.Select
            If cmLocationsSelect4.HasMoreRows Then
                Rcdfound46 = 1
                rowLocations("LocationID") = dsDefault.Db.GetInt32(LocationsSelect4, 0)
                rowLocations("LocationColour") = dsDefault.Db.GetInt32(LocationsSelect4, 1)
                rowLocations("LocationNextInvoiceNumber") = dsDefault.Db.GetInt32(LocationsSelect4, 2)
                rowLocations("LocationNextPaymentNumber") = dsDefault.Db.GetInt32(LocationsSelect4, 3)
                rowLocations("Location") = dsDefault.Db.GetString(LocationsSelect4, 4)
                rowLocations("LocationAddressLine1") = dsDefault.Db.GetString(LocationsSelect4, 5)
                rowLocations("LocationAddressLine2") = dsDefault.Db.GetString(LocationsSelect4, 6)
                rowLocations("LocationPhone") = dsDefault.Db.GetString(LocationsSelect4, 7)
                rowLocations("LocationEmail") = dsDefault.Db.GetStringNE(LocationsSelect4, 8)
                rowLocations("LocationFax") = dsDefault.Db.GetString(LocationsSelect4, 9)
                rowLocations("LocationInactive") = dsDefault.Db.GetBoolean(LocationsSelect4, 10)
                rowLocations("LocationAbbreviation") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(LocationsSelect4, 11))
                rowLocations("PostcodeGUID") = dsDefault.Db.GetGuidNE(LocationsSelect4, 12)
            End If
        End Sub

		' End scan
		Private Sub ScanEndLocations
			' Closes the shared reader; LoadDataLocations calls it once at the end of every load.
			LocationsSelect4.Close
		End Sub

		' After confirm processing 
		Private Sub AfterConfirmLocations
			' Handlers run before the statement and receive the row and statement kind; an
			' exception they throw stops the write and, inside Update, rolls back the transaction.
			OnLocationsUpdating(New LocationsDataAdapter.LocationsEventArgs(rowLocations, Gx_mode))
		End Sub

		' Creates a LocationsDataSet
		Private Sub CreateNewRowLocations
			' Each kept record needs its own detached row because the previous one has already
			' been added to the table.
			rowLocations = LocationsSet.Locations.NewLocationsRow()
		End Sub

		' Load Child LocationsDataSet records
		Private Sub LoadChildLocations(ByVal startRow As Integer, maxRows As Integer)
			' Unlike the key-based loads, this creates its own starting row because no search
			' value has to be passed.
			CreateNewRowLocations
			' EnforceConstraints is saved and restored around BeginLoadData and EndLoadData, which
			' suspend notifications, index maintenance and constraints while rows are loaded.
			Dim enforceConstraints As Boolean = LocationsSet.EnforceConstraints
			LocationsSet.Locations.BeginLoadData
			Me.ScanStartLocations(startRow, maxRows) 
			Me.LoadDataLocations(startRow, maxRows)
			LocationsSet.Locations.EndLoadData
			LocationsSet.EnforceConstraints = enforceConstraints
		End Sub

		Private Sub LoadDataLocations(ByVal startRow As Integer, maxRows As Integer)
            ' Example with startRow 2 and maxRows 3 over five records: the scan has loaded record
            ' 1, two skips move to record 3, record 3 is reloaded, then records 3, 4 and 5 are
            ' added and the loop stops at a count of 3.
            Dim recordCount As Integer = 0

			' Each pass discards one record; the loop ends early if the scan runs out, leaving
			' nothing to load.
			While Me.Rcdfound46 <> 0 AndAlso startRow > 0
				Me.SkipNextLocations
				startRow -= 1
			End While

			If Me.Rcdfound46 <> 0 Then
				' Reloads the record under the cursor, because skipped records are not copied and
				' rowLocations still holds the first one.
				Me.ScanLoadLocations
				' A maxRows of -1 or any negative value never equals the count, so all remaining
				' records are kept; 0 keeps none.
				While Me.Rcdfound46 <> 0 and recordCount <> maxRows
					recordCount = recordCount + 1
					Me.LoadRowLocations
					CreateNewRowLocations
					Me.ScanNextLocations
				End While
			End If

			' The loop ends with Rcdfound46 at 0 once the scan is exhausted, so the found flag is
			' set again when any row was kept; FillByLocationID relies on it.
			If recordCount > 0 Then
				Me.Rcdfound46 = 1
			End If

			Me.ScanEndLocations
		End Sub

        ''' <summary>
        ''' Uses the row FillByLocationID seeded instead of creating one, so the key reaches the
        ''' scan.
        ''' </summary>
        Private Sub LoadByLocationID(ByVal startRow As Integer, maxRows As Integer)

            Dim enforceConstraints As Boolean = LocationsSet.EnforceConstraints
            LocationsSet.Locations.BeginLoadData()

            Me.ScanByLocationID(startRow, maxRows)
            Me.LoadDataLocations(startRow, maxRows)

            LocationsSet.Locations.EndLoadData()
            LocationsSet.EnforceConstraints = enforceConstraints            
        End Sub

        ''' <summary>
        ''' Uses the row seeded with the GUID by the postcode fill methods, in the same way as
        ''' LoadByLocationID.
        ''' </summary>
        Private Sub LoadByPostcodeGUID(ByVal startRow As Integer, maxRows As Integer)

            Dim enforceConstraints As Boolean = LocationsSet.EnforceConstraints
            LocationsSet.Locations.BeginLoadData()

            Me.ScanByPostcodeGUID(startRow, maxRows)
            Me.LoadDataLocations(startRow, maxRows)

            LocationsSet.Locations.EndLoadData()
            LocationsSet.EnforceConstraints = enforceConstraints
        End Sub


		' Add a LocationsDataSet
		Private Sub AddRowLocations
			LocationsSet.Locations.AddLocationsRow(rowLocations)
		End Sub

		' Table Locations Update Event Handler
        Public Event LocationsUpdated As LocationsUpdateEventHandler
        ''' <summary>
        ''' Raised after each successful insert, update or delete; the check skips RaiseEvent when
        ''' no handler is attached.
        ''' </summary>
        Private Sub OnLocationsUpdated(e As LocationsEventArgs)
            If Not (LocationsUpdatedEvent Is Nothing) Then
                RaiseEvent LocationsUpdated(Me, e)
            End If
        End Sub


		' Table Locations Update Event Handler
        Public Event LocationsUpdating As LocationsUpdateEventHandler
        ''' <summary>
        ''' Raised before each insert, update or delete from AfterConfirmLocations.
        ''' </summary>
        Private Sub OnLocationsUpdating(e As LocationsEventArgs)
            If Not (LocationsUpdatingEvent Is Nothing) Then
                RaiseEvent LocationsUpdating(Me, e)
            End If
        End Sub

		''' <summary>
		''' Disposes the DataStore made by InitializeMembers; public methods call it in Finally
		''' blocks, and Update also calls it before throwing for a set that is not a
		''' LocationsDataSet.
		''' </summary>
		Protected Sub Cleanup
			dsDefault.Dispose()
		End Sub

        Dim resourceManager As System.Resources.ResourceManager
		Dim ResourceManagerTables As System.Resources.ResourceManager
		' Initializes the command objects and parameter information
		Private Sub Initialize
			' Resets the per-call fields and resolves the transaction; it runs before dsDefault is
			' created, so it touches only fields and thread data.
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			ResourceManagerTables = new System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
			Rcdfound46 = 0
			sCmdBuf = ""
			Recordcount = 0
			_Gxremove = False
			IsModified = 0
			m_WhereString = ""

			m__LocationColourOriginal = new Object()
			m__LocationNextInvoiceNumberOriginal = new Object()
			m__LocationNextPaymentNumberOriginal = new Object()
			m__LocationOriginal = new Object()
			m__LocationAddressLine1Original = new Object()
			m__LocationAddressLine2Original = new Object()
			m__LocationPhoneOriginal = new Object()
			m__LocationEmailOriginal = new Object()
			m__LocationFaxOriginal = new Object()
			m__LocationInactiveOriginal = new Object()
			m__LocationAbbreviationOriginal = new Object()
			m__PostcodeGUIDOriginal = new Object()
			' A transaction set on the adapter is kept; otherwise the one stored in the thread's
			' named data slot is used, or Nothing when the slot is empty.
			If Me.Transaction Is Nothing Then
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
		End Sub

		''' <summary>
		''' Carries the row and statement kind to LocationsUpdating and LocationsUpdated handlers; a
		''' new instance is made for each event.
		''' </summary>
		Public Class LocationsEventArgs
			Inherits EventArgs

			Private m_statementType as StatementType
			Private m_dataRow As LocationsDataSet.LocationsRow

			Public Sub New(ByVal row As LocationsDataSet.LocationsRow, ByVal statementType as StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType As StatementType
				Get
					Return (m_statementType)
				End Get
			End Property

			''' <summary>
			''' A handler may replace the row reference held by the args; the adapter does not read
			''' it back.
			''' </summary>
			Public Property Row As LocationsDataSet.LocationsRow
				Get
					Return (m_dataRow)
				End Get

				Set
					m_dataRow = Value
				End Set
			End Property
		End Class

		''' <summary>
		''' Thrown by the key-based Fill when no location has the requested LocationID.
		''' </summary>
		<Serializable> _
		Public Class LocationsNotFoundException
			Inherits DataNotFoundException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			''' <summary>
			''' Serialization constructor, so the Serializable exception can be rebuilt from
			''' serialized data.
			''' </summary>
			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	
	
		''' <summary>
		''' Thrown when an insert or update refers to a non-empty PostcodeGUID that has no Postcode
		''' row.
		''' </summary>
		<Serializable> _
		Public Class PostcodeForeignKeyNotFoundException 
			Inherits Deklarit.ForeignKeyNotFoundException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	
	
		''' <summary>
		''' Foreign key exception nested in this adapter and thrown from
		''' CheckIntegrityErrorsLocations with the refinterror message.
		''' </summary>
		<Serializable> _
		Public Class ForeignKeyNotFoundException 
			Inherits Deklarit.ForeignKeyNotFoundException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	
	
		''' <summary>
		''' Thrown by InsertLocations when the LocationID already exists in the table.
		''' </summary>
		<Serializable> _
		Public Class LocationsDuplicateKeyException
			Inherits DuplicateKeyException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	
	
		''' <summary>
		''' Thrown when a location being deleted is still referenced by a ProviderDetails row.
		''' </summary>
		<Serializable> _
		Public Class ProviderDetailsInvalidDeleteException 
			Inherits InvalidDeleteException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	
	
		''' <summary>
		''' Thrown when a location being deleted is still referenced by a GeneralLedger row through
		''' GLLocationID.
		''' </summary>
		<Serializable> _
		Public Class GeneralLedgerInvalidDeleteException 
			Inherits InvalidDeleteException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	
	
		''' <summary>
		''' Thrown when a location being deleted still has a matching Appointments row through
		''' LabelID.
		''' </summary>
		<Serializable> _
		Public Class AppointmentsInvalidDeleteException 
			Inherits InvalidDeleteException
	
			Public Sub New()
			End Sub
	
			Public Sub New (message As String)
				MyBase.New(message)
			End Sub
	
			Public Sub New (message As String, inner As Exception)
				MyBase.New(message, inner)
			End Sub

			Protected Sub New (info As SerializationInfo, context As StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class	

        ''' <summary>
        ''' Signature shared by LocationsUpdating and LocationsUpdated handlers.
        ''' </summary>
        Public Delegate Sub LocationsUpdateEventHandler(sender As Object, e As LocationsEventArgs)

        ''' <summary>
        ''' Connection for the current call, taken from dsDefault and shared by every command the
        ''' call creates.
        ''' </summary>
        Dim connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command and reader of the per-postcode count query.
        ''' </summary>
        Dim cmLocationsSelect1 As ReadWriteCommand
        Dim LocationsSelect1 As IDataReader
        ''' <summary>
        ''' Command and reader of the whole-table count query.
        ''' </summary>
        Dim cmLocationsSelect2 As ReadWriteCommand
        Dim LocationsSelect2 As IDataReader
        ''' <summary>
        ''' Shared scan cursor: the Scan methods open it, ScanNextLocations and SkipNextLocations
        ''' advance it, ScanLoadLocations reads it and ScanEndLocations closes it.
        ''' </summary>
        Dim cmLocationsSelect4 As ReadWriteCommand
        Dim LocationsSelect4 As IDataReader
    End Class	
End Namespace
#End If
