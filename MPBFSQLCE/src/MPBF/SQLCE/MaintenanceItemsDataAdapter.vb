Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Globalization
Imports System.Reflection
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Threading
Imports Deklarit.Utils
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE

    ''' <summary>
    ''' Reads, pages, counts and writes MaintenanceItems rows for a MaintenanceItemsDataSet. Each
    ''' public call sets up and disposes its own data store. Writes run in a single transaction and
    ''' raise Updating before and Updated after each statement.
    ''' </summary>
    Public Class MaintenanceItemsDataAdapter
        Implements IDataAdapter
        Implements IMaintenanceItemsDataAdapter

#Region " Data Members "

        'CLass Data members are declared here, both
        'Shared and Instance members.

        ' dataset instance
        Private MaintenanceItemsSet As MaintenanceItemsDataSet

        ' transaction member
        Private daCurrentTransaction As IDbTransaction

        ' primary table for data adapter
        Private rowMaintenanceItems As MaintenanceItemsDataSet.MaintenanceItemsRow

        Private fillDataParameters As SqlCeParameter()

#Region " Query Fragments "

        ''' <summary>
        ''' The column order fixes the ordinals 0 to 3 that ScanLoadMaintenanceitems reads.
        ''' </summary>
        Private ReadOnly m_SelectString47 As String = "TM1.[MaintenanceItemID], TM1.[MaintenanceItemDescription], TM1.[AppComponent], TM1.[MaintenanceItemDescriptionLong]"

#End Region ' Query Fragments

#End Region ' Data Members

#Region " Private Members "

        'Generated members follow, not to be modified by the user.
        'Changes added manually to these areas WILL BE LOST with the next DB_Progress rollout.

        Private RcdFound47 As Short
        Private IsModified As Short
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private _Gxremove As Boolean

        'Instance Reference for DataStore/Transaction property
        Private dsDefault As DataStore

        'resource manager instance for exception extraction
        Private resourceManager As System.Resources.ResourceManager

        'resource manager instance for translated messages
        Private resourceManagerTables As System.Resources.ResourceManager

#End Region ' Private Members

#Region " Command "

#Region " SqlStationMember "

        Dim connDefault As ReadWriteConnection

        Dim cmMaintenanceItemsSelect1 As ReadWriteCommand

        '''<summary></summary>
        Dim MaintenanceItemsSelect1 As IDataReader

        Dim cmMaintenanceItemsSelect4 As ReadWriteCommand

        '''<summary></summary>
        Dim MaintenanceItemsSelect4 As IDataReader

#End Region ' SqlStationMember


#Region " StatementTypeMember "

        '''<summary></summary>
        Dim Gx_mode As StatementType

        Dim sMode47 As StatementType

#End Region ' StatementTypeMember

#End Region ' Command

#Region " Transaction and DataStore Property and DataStore "

        Dim m__MaintenanceItemDescriptionOriginal As Object
        Dim m__AppComponentOriginal As Object
        Dim m__MaintenanceItemDescriptionLongOriginal As Object

        ''' <summary>
        ''' Every public entry calls this, so each call works on a new DataStore. The new dataset is
        ''' replaced by the caller's dataset right after.
        ''' </summary>
        Private Sub InitializeMembers()
            MaintenanceItemsSet = New MaintenanceItemsDataSet
            'Initialize RowHandling Members
            Initialize()
            'Initialize DataStore
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

#End Region ' Transaction and DataStore Property and DataStore

        ''' <summary>
        ''' When left as Nothing, Initialize fills it from the thread's named transaction slot.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
            Get
                Return (daCurrentTransaction)
            End Get
        End Property

#Region " IDataAdapter "

        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' Always Passthrough and the setter is ignored; rows reach the dataset directly or
                ' through Merge.
                Return ((System.Data.MissingMappingAction.Passthrough))
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                ' Does nothing, dataadapter adds tables using dataset Merge only
            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' Always Ignore and the setter is ignored.
                Return ((System.Data.MissingSchemaAction.Ignore))
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                'Does nothing, sets schema using dataset Merge only
            End Set
        End Property

        ' IDataAdapter implementation
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection on every call, so mappings added to it are not kept.
                Return New DataTableMappingCollection
            End Get
        End Property

        ' .NET Framework 1.1 change
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' Returns the tables the dataset already has; schemaType is ignored and nothing is
            ' read from the database.
            Dim Tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(Tables, 0)
            Return Tables
        End Function

#End Region ' IDataAdapter

#Region " Fill Methods "

        ''' <summary>
        '''Starts processing using a DataRow holding valid Dataadapter parameters
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MaintenanceItemsDataSet, ByVal dataRecord As IDataRecord) As Integer

            ' The record must hold a MaintenanceItemID convertible to Integer; DBNull makes CInt
            ' throw.
            Return Fill(dataSet, CInt(dataRecord("MaintenanceItemID")))

        End Function

        ''' <summary>
        '''Starts processing using a DataRow holding valid Dataadapter parameters
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MaintenanceItemsDataSet, ByVal dataRecord As DataRow) As Integer

            ' The row must hold a MaintenanceItemID convertible to Integer; DBNull makes CInt
            ' throw.
            Return Fill(dataSet, CInt(dataRecord("MaintenanceItemID")))

        End Function

        ''' <summary>
        '''Starts processing using a set of DataAdapter parameters
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MaintenanceItemsDataSet, ByVal maintenanceItemID As Integer) As Integer Implements IMaintenanceItemsDataAdapter.Fill

            If Not FillByMaintenanceItemID(dataSet, maintenanceItemID) Then
                ' Raised only after FillByMaintenanceItemID has disposed its data store.
                Throw New MaintenanceItemsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MaintenanceItems")))
            End If

            ' Always 0, not a row count.
            Return 0

        End Function

        ''' <summary>
        '''Stars processing, overloaded in Deklarit Objects to pass real primary key
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MaintenanceItemsDataSet) As Integer Implements IMaintenanceItemsDataAdapter.Fill

            ' If we are processing using parameters, start with primary key
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Reached only after GetFillParameters has built the parameter array and Value is set.
                ' A value that is not an integer
                ' makes Parse throw, and a missing record throws
                ' MaintenanceItemsNotFoundException.
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))

                ' Otherwise start with zero primary key and process with CreateCopy Function
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    MaintenanceItemsSet = dataSet

                    ' Start row 0 and maxRows -1 load every record in ID order.
                    LoadChildMaintenanceitems(0, -1)

                    ' Tell dataset to cleanup its state after all rows are loaded in
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            ' Always 0, not a row count.
            Return 0
        End Function


        ''' <summary>
        '''Load passing the primary key
        ''' </summary>
        Public Overridable Function FillByMaintenanceItemID(ByVal dataSet As MaintenanceItemsDataSet, ByVal maintenanceItemID As Integer) As Boolean Implements IMaintenanceItemsDataAdapter.FillByMaintenanceItemID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                MaintenanceItemsSet = dataSet
                ' The detached row carries only the key for the WHERE parameter. When a record
                ' matches, its values are loaded into this same row and it is added to the table.
                rowMaintenanceItems = MaintenanceItemsSet.MaintenanceItems.NewMaintenanceItemsRow

                rowMaintenanceItems.MaintenanceItemID = maintenanceItemID

                LoadByMaintenanceItemID(0, -1)

                ' Tell dataset to cleanup its state after all rows are loaded in
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' The Finally has already disposed the data store, whether or not a record was found.
            If RcdFound47 = 0 Then
                Return (False)
            Else
                Return (True)
            End If

        End Function


        ''' <summary>
        '''Non-deklarit object like behavior 
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IMaintenanceItemsDataAdapter.Fill

            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            'If the user used a descendant class of <objectset> then let's cast the set
            MaintenanceItemsSet = TryCast(dataSet, MaintenanceItemsDataSet)
            ' Standard Fill behavior
            If Not MaintenanceItemsSet Is Nothing Then
                Return (Me.Fill(MaintenanceItemsSet))
            Else
                ' Non-clever behavior
                MaintenanceItemsSet = New MaintenanceItemsDataSet
                Me.Fill(MaintenanceItemsSet)
                dataSet.Merge(MaintenanceItemsSet)
                Return 0
            End If

        End Function

        ' .NET Framework 1.1 change

        ''' <summary>
        '''Stars processing using STL - Extended DataAdapter API with start record and number
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As MaintenanceItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMaintenanceItemsDataAdapter.FillPage
            ' Select all Repeater ChildTable Rows based on a the input parameters 
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                MaintenanceItemsSet = dataSet

                LoadChildMaintenanceitems(startRow, maxRows)

                ' Tell dataset to cleanup its state after all rows are loaded in
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' Always 0, even when rows were loaded.
            Return 0
        End Function

#Region " Record Count Methods "

        ''' <summary>
        '''Obtains the record count for the DataAdapter
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IMaintenanceItemsDataAdapter.GetRecordCount
            Dim result As Integer
            Try
                InitializeMembers()
                ' Each call builds its own data store and disposes it afterward, even when the
                ' count fails.
                result = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
            Return (result)
        End Function

        ' .NET Framework 1.1 change
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmMaintenanceItemsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [MaintenanceItems] ", False)
            MaintenanceItemsSelect1 = cmMaintenanceItemsSelect1.FetchData()
            If MaintenanceItemsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = MaintenanceItemsSelect1.GetInt32(0)
            End If
            ' The count reader is closed before returning; the data store is disposed by the
            ' caller's Finally.
            MaintenanceItemsSelect1.Close()

            Return (recordCount)
        End Function
#End Region ' Record Count Methods

#End Region ' Fill Methods

        ' .NET Framework 1.1 change

        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            ' The array is built once and kept, so values the caller sets on it are read by the
            ' next Fill(dataSet).
            If fillDataParameters Is Nothing Then
                fillDataParameters = New SqlCeParameter() _
                         {New SqlCeParameter("MaintenanceItemID", SqlDbType.Int)}
            End If
            Return (fillDataParameters)
        End Function

#Region " Update Method "

        ''' <summary>
        '''Starts update operation for dataset implementing IDataAdapter
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IMaintenanceItemsDataAdapter.Update

            ' InitializeMembers creates a fresh data store for this call and picks up the thread's
            ' transaction if none is set.
            InitializeMembers()
            'If the user used a descendant class of <objectset> then let's cast the set
            MaintenanceItemsSet = TryCast(dataSet, MaintenanceItemsDataSet)

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Execute dataadapter if the dataset is not nothing
            If Not MaintenanceItemsSet Is Nothing Then

                ' The transaction spans the whole loop, so rows are written all together or not at
                ' all.
                Try

                    ' Begin a transaction the first time a row is modified.
                    connDefault.BeginTransaction()

                    'Commit MaintenanceItemsSets changes
                    Dim rowI As MaintenanceItemsDataSet.MaintenanceItemsRow
                    For Each rowI In MaintenanceItemsSet.MaintenanceItems

                        rowMaintenanceItems = rowI


                        ' Unchanged rows are skipped. ReadRow must run before the branch because
                        ' it sets Gx_mode and _Gxremove and may replace rowMaintenanceItems.
                        If Helpers.IsRowChanged(rowMaintenanceItems) Then
                            ReadRowMaintenanceitems()

                            ' Insert if record is new
                            If rowMaintenanceItems.RowState = DataRowState.Added Then
                                InsertMaintenanceitems()
                            ElseIf _Gxremove Then
                                Delete()
                            Else
                                UpdateMaintenanceitems()
                            End If
                        End If
                    Next rowI

                    ' Commit transaction if all of the updates succeed
                    connDefault.Commit()
                    ' Get new rows to dataset
                    dataSet.AcceptChanges()

                Catch exp As Exception

                    ' A failure in any row, or in any Updating or Updated handler, rolls back
                    ' every row written in this call and rethrows.
                    connDefault.Rollback()
                    Throw exp

                Finally

                    Cleanup()

                End Try

            Else
                ' Throw an error is the dataset was null
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            ' Always 0, not the number of rows written.
            Return 0
        End Function

#End Region ' Update Method

#Region " "

        ''' <summary>
        '''LoadRowMaintenanceitems: Just a wrapper that points to the address of the current row in the 
        '''dataset and passes it to the Repeater's ChildTable add rowMaintenanceItems      
        ''' </summary>
        Private Sub LoadRowMaintenanceitems()
            AddRowMaintenanceitems()
        End Sub

        ''' <summary>
        '''ReadRowMaintenanceitems: Checks for a deletion flag, sets original values on the object, checks datarow state
        ''' </summary>
        Private Sub ReadRowMaintenanceitems()
            Gx_mode = Mode.FromRowState(rowMaintenanceItems.RowState)
            ' Setup member variables for a new row
            If rowMaintenanceItems.RowState <> DataRowState.Added Then
                ' Modified and Deleted rows carry an Original version. Added rows have none and
                ' reading it would throw, so Added rows take their current values instead.
                m__MaintenanceItemDescriptionOriginal = rowMaintenanceItems("MaintenanceItemDescription", DataRowVersion.Original)
                m__AppComponentOriginal = rowMaintenanceItems("AppComponent", DataRowVersion.Original)
                m__MaintenanceItemDescriptionLongOriginal = rowMaintenanceItems("MaintenanceItemDescriptionLong", DataRowVersion.Original)
            Else
                m__MaintenanceItemDescriptionOriginal = rowMaintenanceItems("MaintenanceItemDescription")
                m__AppComponentOriginal = rowMaintenanceItems("AppComponent")
                m__MaintenanceItemDescriptionLongOriginal = rowMaintenanceItems("MaintenanceItemDescriptionLong")
            End If

            ' A Deleted row's current values cannot be read, so it is swapped for a copy holding
            ' its original values. Delete then reads MaintenanceItemID from that copy and passes
            ' it to the events.
            _Gxremove = rowMaintenanceItems.RowState = DataRowState.Deleted

            ' clone originals if row is deleted
            If _Gxremove Then
                rowMaintenanceItems = DirectCast(DataSetUtil.CloneOriginalDataRow(rowMaintenanceItems), MaintenanceItemsDataSet.MaintenanceItemsRow)
            End If
        End Sub

        ''' <summary>
        '''GetByPrimaryKey: Confirms that a record exists for the primary key
        '''and loads its values into the current row
        ''' </summary>
        Private Sub GetByPrimaryKey()

            ' Ordinals 0 to 3 read below follow this column order.
            Dim Data_getByKeyCmd As ReadWriteCommand = connDefault.GetNewCommand("SELECT [MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong] FROM [MaintenanceItems] WHERE [MaintenanceItemID] = ? ", False)

            ' Add the parameters on the first pass
            If Data_getByKeyCmd.IDbCommand.Parameters.Count = 0 Then
                Data_getByKeyCmd.IDbCommand.Parameters.Add( _
                    New SqlCeParameter("MaintenanceItemID", SqlDbType.Int))

            End If
            Data_getByKeyCmd.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))
            Dim Data_getByKey As IDataReader = Data_getByKeyCmd.FetchData()
            If Data_getByKeyCmd.HasMoreRows Then
                RcdFound47 = 1
                rowMaintenanceItems("MaintenanceItemID") = dsDefault.Db.GetInt32(Data_getByKey, 0)
                rowMaintenanceItems("MaintenanceItemDescription") = dsDefault.Db.GetString(Data_getByKey, 1)
                rowMaintenanceItems("AppComponent") = dsDefault.Db.GetString(Data_getByKey, 2)
                rowMaintenanceItems("MaintenanceItemDescriptionLong") = dsDefault.Db.GetString(Data_getByKey, 3)
                sMode47 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode47
            Else
                RcdFound47 = 0
            End If

            Data_getByKey.Close()

        End Sub

        ''' <summary>
        '''Inserts values in the table for this contained row 
        ''' </summary>
        Private Sub InsertMaintenanceitems()

            Dim insertCmd As ReadWriteCommand

            ' The Updating event is raised before the key is generated, so handlers of an insert
            ' see the ID the caller left on the row, not the one that is stored.
            AfterConfirmMaintenanceitems()
            'Generate next Column Id 
            Dim data_nextID As ReadWriteCommand = connDefault.GetNewCommand("SELECT  MAX(MaintenanceItemID) FROM [MaintenanceItems] ", True)
            Dim datanextID As IDataReader = data_nextID.FetchData

            If datanextID.IsDBNull(0) Then
                rowMaintenanceItems.MaintenanceItemID = 1
            Else
                rowMaintenanceItems.MaintenanceItemID = datanextID.GetInt64(0) + 1
            End If
            datanextID.Close()
            'End Generate next Column Id 
            insertCmd = connDefault.GetNewCommand("INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (?, ?, ?, ?)", False)
            ' Parameters are positional, so they must be added and set in the same order as the
            ' column list. Sizes are 50, 50 and 200 characters.
            If insertCmd.IDbCommand.Parameters.Count = 0 Then
                insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("MaintenanceItemID", SqlDbType.Int))
                insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("MaintenanceItemDescription", SqlDbType.NVarChar, 50))
                insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("AppComponent", SqlDbType.NVarChar, 50))
                insertCmd.IDbCommand.Parameters.Add(New SqlCeParameter("MaintenanceItemDescriptionLong", SqlDbType.NVarChar, 200))
            End If
            insertCmd.ErrorMask = insertCmd.ErrorMask Or ErrorMask.NullFkError
            insertCmd.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))
            insertCmd.SetParameter(1, rowMaintenanceItems("MaintenanceItemDescription"))
            insertCmd.SetParameter(2, rowMaintenanceItems("AppComponent"))
            insertCmd.SetParameter(3, rowMaintenanceItems("MaintenanceItemDescriptionLong"))
            insertCmd.ExecuteStmt()

            ' Notify OnMaintenanceItemsUpdated Event on system action
            OnMaintenanceItemsUpdated(New MaintenanceItemsEventArgs(rowMaintenanceItems, StatementType.Insert))

            EndLevelMaintenanceitems()
        End Sub

#Region " UpdateMethod "

        ''' <summary>
        '''Updates values in the table for this contained row 
        ''' </summary>
        Private Sub UpdateMaintenanceitems()

            Dim Data_updateCmd As ReadWriteCommand

            AfterConfirmMaintenanceitems()
            ' Placeholders are positional, so the parameters below are added and set in the order
            ' of the SET list, with the key last for the WHERE.
            Data_updateCmd = connDefault.GetNewCommand("UPDATE [MaintenanceItems] SET [MaintenanceItemDescription]=?, [AppComponent]=?, [MaintenanceItemDescriptionLong]=?  WHERE [MaintenanceItemID] = ?", False)
            If Data_updateCmd.IDbCommand.Parameters.Count = 0 Then
                Data_updateCmd.IDbCommand.Parameters.Add( _
                New SqlCeParameter("MaintenanceItemDescription", SqlDbType.NVarChar, 50))
                Data_updateCmd.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppComponent", SqlDbType.NVarChar, 50))
                Data_updateCmd.IDbCommand.Parameters.Add( _
                New SqlCeParameter("MaintenanceItemDescriptionLong", SqlDbType.NVarChar, 200))
                Data_updateCmd.IDbCommand.Parameters.Add( _
                    New SqlCeParameter("MaintenanceItemID", SqlDbType.Int))

            End If
            'Get parameters from non primary key fields
            Data_updateCmd.SetParameter(0, rowMaintenanceItems("MaintenanceItemDescription"))
            Data_updateCmd.SetParameter(1, rowMaintenanceItems("AppComponent"))
            Data_updateCmd.SetParameter(2, rowMaintenanceItems("MaintenanceItemDescriptionLong"))

            ' The WHERE clause uses the row's current key value, so the record updated is the one
            ' whose ID equals that value.
            Data_updateCmd.SetParameter(3, rowMaintenanceItems("MaintenanceItemID"))
            Data_updateCmd.ExecuteStmt()

            ' Notify OnMaintenanceItemsUpdated Event on system action
            OnMaintenanceItemsUpdated(New MaintenanceItemsEventArgs(rowMaintenanceItems, StatementType.Update))

            EndLevelMaintenanceitems()
        End Sub

#End Region ' UpdateMethod

        ''' <summary>
        '''Deletes values in the table for this contained row 
        ''' </summary>
        Private Sub Delete()

            ' Gx_mode is set to Delete first so the Updating event reports a delete.
            Gx_mode = StatementType.Delete
            AfterConfirmMaintenanceitems()

            Dim data_deleteCmd As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [MaintenanceItems]  WHERE [MaintenanceItemID] = ?", False)
            If data_deleteCmd.IDbCommand.Parameters.Count = 0 Then
                data_deleteCmd.IDbCommand.Parameters.Add( _
                New SqlCeParameter("MaintenanceItemID", SqlDbType.Int))

            End If
            data_deleteCmd.ErrorMask = data_deleteCmd.ErrorMask Or ErrorMask.MultipleRowDeleteError
            data_deleteCmd.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))
            data_deleteCmd.ExecuteStmt()

            ' Notify OnMaintenanceItemsUpdated Event on system action
            OnMaintenanceItemsUpdated(New MaintenanceItemsEventArgs(rowMaintenanceItems, StatementType.Delete))

            ' Marks the row copy as deleted after the database delete and the Updated event.
            rowMaintenanceItems.Delete()
            ' Gx_mode is saved and restored around the end-of-row reset so it still reads Delete
            ' afterward.
            sMode47 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelMaintenanceitems()
            Gx_mode = sMode47
        End Sub

#Region " EndLevelMaintenanceitems "

        ''' <summary>
        '''EndLevelMaintenanceitems: Resets IsModified to 0 and any other variable 
        '''that needs to be reinitilized upon the end of the procesing of a given row                         
        ''' </summary>
        Private Sub EndLevelMaintenanceitems()
            ' Runs after every insert, update and delete, so no row's state carries into the next.
            IsModified = 0
        End Sub

#End Region

#Region " Select Queries "

#Region " ScanByMaintenanceItemID "

        ''' <summary>
        ''' Scan by Key MaintenanceItemID
        ''' Specific Where to Primart Key is passed, enables MAX(),MIN() and startRow
        ''' </summary>
        Private Sub ScanByMaintenanceItemID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' The single placeholder takes its value from rowMaintenanceItems, so the key must be
            ' set on that row before the scan starts.
            m_WhereString = " WHERE TM1.[MaintenanceItemID] = ?"

            Dim cmdString As String = "SELECT " + _
                m_SelectString47 + _
                "  FROM [MaintenanceItems] TM1" + _
                m_WhereString + _
                "  ORDER BY TM1.[MaintenanceItemID] "
            cmMaintenanceItemsSelect4 = connDefault.GetNewCommand(cmdString, False)
            If cmMaintenanceItemsSelect4.IDbCommand.Parameters.Count = 0 Then
                cmMaintenanceItemsSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("MaintenanceItemID", SqlDbType.Int))
            End If
            cmMaintenanceItemsSelect4.SetParameter(0, rowMaintenanceItems("MaintenanceItemID"))

            MaintenanceItemsSelect4 = cmMaintenanceItemsSelect4.FetchData()
            RcdFound47 = 0
            ScanLoadMaintenanceitems()
        End Sub

#End Region ' ScanByMaintenanceItemID

#Region " ScanStartMethodMaintenanceitems "

        ''' <summary>
        ''' Scan start with startRow, maxRows
        ''' </summary>
        Private Sub ScanStartMaintenanceitems(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""


            ' startRow and maxRows do not reach the SQL. Paging is done by
            ' LoadDataMaintenanceitems skipping and counting rows from the reader.
            Dim cmdString As String = "SELECT " + _
                m_SelectString47 + _
                "  FROM [MaintenanceItems] TM1" + _
                m_WhereString + _
                "  ORDER BY TM1.[MaintenanceItemID] "
            cmMaintenanceItemsSelect4 = connDefault.GetNewCommand(cmdString, False)

            MaintenanceItemsSelect4 = cmMaintenanceItemsSelect4.FetchData()
            RcdFound47 = 0
            ScanLoadMaintenanceitems()
        End Sub

#End Region ' ScanStartMethodMaintenanceitems


#Region " ScanNextMethod "

        ''' <summary>
        '''ScanNextMaintenanceitems: Read in next row from table counter
        ''' </summary>
        Private Sub ScanNextMaintenanceitems()
            ' HasMoreRows must be refreshed from Read because ScanLoadMaintenanceitems tests it,
            ' not the reader.
            cmMaintenanceItemsSelect4.HasMoreRows = MaintenanceItemsSelect4.Read()
            RcdFound47 = 0
            ScanLoadMaintenanceitems()
        End Sub

#End Region ' Scan NextMethod

#Region " SkipNextMaintenanceitems "

        ''' <summary>
        '''SkipNextMaintenanceitems: Skip a row when doing paging
        ''' </summary>
        Private Sub SkipNextMaintenanceitems()
            ' Moves the reader only; no values are copied into the row.
            cmMaintenanceItemsSelect4.HasMoreRows = MaintenanceItemsSelect4.Read()
            RcdFound47 = 0
            If cmMaintenanceItemsSelect4.HasMoreRows Then
                RcdFound47 = 1
            End If
        End Sub

#End Region ' SkipNextMaintenanceitems

#Region " ScanLoadMaintenanceitems "

        ''' <summary>
        '''ScanLoadMaintenanceitems: Find an existing row based on command and retrieve data from the table
        ''' </summary>
        Private Sub ScanLoadMaintenanceitems()
            Gx_mode = StatementType.Select
            If cmMaintenanceItemsSelect4.HasMoreRows Then
                RcdFound47 = 1
                rowMaintenanceItems("MaintenanceItemID") = dsDefault.Db.GetInt32(MaintenanceItemsSelect4, 0)
                rowMaintenanceItems("MaintenanceItemDescription") = dsDefault.Db.GetString(MaintenanceItemsSelect4, 1)
                rowMaintenanceItems("AppComponent") = dsDefault.Db.GetString(MaintenanceItemsSelect4, 2)
                rowMaintenanceItems("MaintenanceItemDescriptionLong") = dsDefault.Db.GetString(MaintenanceItemsSelect4, 3)
            End If
        End Sub

#End Region ' ScanLoadMaintenanceitems

#Region " ScanEndMaintenanceitems "

        ''' <summary>
        '''ScanEndMaintenanceitems: Closes the reader of the scan
        ''' </summary>
        Private Sub ScanEndMaintenanceitems()
            MaintenanceItemsSelect4.Close()

        End Sub

#End Region

        ''' <summary>
        '''AfterConfirmMaintenanceitems: Raises the updating event for the current row
        ''' </summary>
        Private Sub AfterConfirmMaintenanceitems()
            ' Notify OnMaintenanceItemsUpdating Event
            OnMaintenanceItemsUpdating(New MaintenanceItemsEventArgs(rowMaintenanceItems, Gx_mode))


        End Sub

#Region " Load Child Methods "

        ''' <summary>
        '''Creates new row and  fills in data
        ''' </summary>
        Private Sub CreateNewRowMaintenanceitems()
            ' The new row stays detached until AddRowMaintenanceitems adds it, so an empty scan
            ' adds nothing.
            rowMaintenanceItems = MaintenanceItemsSet.MaintenanceItems.NewMaintenanceItemsRow
        End Sub

        ''' <summary>
        ''' Inits select for load start 
        ''' </summary>
        Private Sub LoadChildMaintenanceitems(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowMaintenanceitems()

            ' BeginLoadData suspends constraint checks while rows are added. EndLoadData turns
            ' them back on and can throw if loaded rows break a constraint. The caller's
            ' EnforceConstraints setting is then put back.
            Dim originalEnforceConstraints As Boolean = MaintenanceItemsSet.EnforceConstraints

            MaintenanceItemsSet.MaintenanceItems.BeginLoadData()

            ScanStartMaintenanceitems(startRow, maxRows)
            LoadDataMaintenanceitems(startRow, maxRows)

            MaintenanceItemsSet.MaintenanceItems.EndLoadData()

            MaintenanceItemsSet.EnforceConstraints = originalEnforceConstraints

        End Sub

        ''' <summary>
        ''' Loads Maintenance Items Data for a paged collection
        ''' </summary>
        Private Sub LoadDataMaintenanceitems(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' ScanStart or ScanBy has already read and loaded the first record, so each skip moves
            ' past one record. For example, startRow 2 reads records 1 and 2 here, and the first
            ' row added is record 2 (zero-based). Skipped records are still read from the table
            ' because the SQL has no offset.
            While RcdFound47 <> 0 AndAlso startRow > 0
                'Skip records for Pagination
                SkipNextMaintenanceitems()
                startRow -= 1
            End While

            Dim Shown_Recordsloop_MaintenanceItems As Integer = 0
            If RcdFound47 <> 0 Then
                ScanLoadMaintenanceitems()
                ' With maxRows -1 the counter never equals it, so every remaining record is
                ' loaded. With 0 the loop does not run and no row is added. With 10 it stops after
                ' ten rows.
                Do While (RcdFound47 <> 0 AndAlso Shown_Recordsloop_MaintenanceItems <> maxRows)
                    Shown_Recordsloop_MaintenanceItems += 1

                    LoadRowMaintenanceitems()
                    ' A new detached row must be created before the next read, because ScanLoad
                    ' writes into rowMaintenanceItems and would otherwise overwrite the row
                    ' already added to the table.
                    CreateNewRowMaintenanceitems()

                    ScanNextMaintenanceitems()

                Loop
            End If
            ' When the reader runs out, the loop exits with RcdFound47 = 0, so it is set back to 1
            ' here whenever any row was added. FillByMaintenanceItemID reads this flag to decide
            ' found or not found.
            If Shown_Recordsloop_MaintenanceItems > 0 Then
                RcdFound47 = 1
            End If
            ' Only the scan reader is closed here; the connection is released later by Cleanup.
            ScanEndMaintenanceitems()

        End Sub

#End Region


        ''' <summary>
        '''LoadByMaintenanceItemID: Sets constraints, and inits scan on the midlevel by primary key
        ''' </summary>
        Private Sub LoadByMaintenanceItemID(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' Same save and restore of EnforceConstraints as in LoadChildMaintenanceitems.
            Dim originalEnforceConstraints As Boolean = MaintenanceItemsSet.EnforceConstraints
            MaintenanceItemsSet.MaintenanceItems.BeginLoadData()

            Me.ScanByMaintenanceItemID(startRow, maxRows)
            Me.LoadDataMaintenanceitems(startRow, maxRows)

            MaintenanceItemsSet.MaintenanceItems.EndLoadData()
            'restore previous constraint before fill
            MaintenanceItemsSet.EnforceConstraints = originalEnforceConstraints

        End Sub
#End Region '

#End Region

#Region " RowAddMaintenanceitems "

        ''' <summary>
        '''AddRow: Adds a row to the Master dataset
        ''' </summary>
        Private Sub AddRowMaintenanceitems()
            MaintenanceItemsSet.MaintenanceItems.AddMaintenanceItemsRow(rowMaintenanceItems)
        End Sub

#End Region ' RowAddMaintenanceitems

#Region " Event Handlers "

        ''' <summary>
        ''' Occurs when Updated is called.
        ''' </summary>
        Public Event MaintenanceItemsUpdated As MaintenanceItemsUpdateEventHandler

        Private Sub OnMaintenanceItemsUpdated(ByVal e As MaintenanceItemsEventArgs)
            ' Handlers run on the caller's thread inside the update transaction, so an exception
            ' from any of them aborts the whole Update.
            If Not MaintenanceItemsUpdatedEvent Is Nothing Then
                RaiseEvent MaintenanceItemsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Occurs when Updating is called.
        ''' </summary>
        Public Event MaintenanceItemsUpdating As MaintenanceItemsUpdateEventHandler

        Private Sub OnMaintenanceItemsUpdating(ByVal e As MaintenanceItemsEventArgs)
            ' Handlers see the row before the statement runs. Throwing here stops the statement
            ' and rolls back the whole Update.
            If Not MaintenanceItemsUpdatingEvent Is Nothing Then
                RaiseEvent MaintenanceItemsUpdating(Me, e)
            End If
        End Sub

        Protected Sub Cleanup()
            ' Disposes the data store created by InitializeMembers. Every public entry point calls
            ' this in a Finally.
            dsDefault.Dispose()
        End Sub

#End Region ' Event Handlers

#Region " Initializers "

        ''' <summary>
        '''Init: Initializes varialbes and record maintainance fields
        ''' </summary>
        Private Sub Initialize()
            ' Iniitialize and load the resource manager that connects this object
            ' to the localized error codes/messages.
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Sets up the resourceManagerTables for table Friendly Name translations
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)

            RcdFound47 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False


            m__MaintenanceItemDescriptionOriginal = New Object()
            m__AppComponentOriginal = New Object()
            m__MaintenanceItemDescriptionLongOriginal = New Object()
            IsModified = 0

            m_WhereString = ""

            ' An explicitly set Transaction wins. Otherwise the transaction stored in the thread's
            ' named data slot is used, and it stays set for later calls.
            If Transaction Is Nothing Then
                Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub


#End Region

#Region " MaintenanceItemsUpdateEventHandler "

        ''' <summary>
        ''' Represents the method that handles the <see cref="MaintenanceItemsUpdated"/> or <see cref="MaintenanceItemsUpdating"/> event of a <see cref="MaintenanceItemsDataAdapter"/>.
        ''' </summary>
        Public Delegate Sub MaintenanceItemsUpdateEventHandler(ByVal sender As Object, _
            ByVal e As MaintenanceItemsEventArgs)

        ''' <summary>
        ''' Provides data for the <see cref="MaintenanceItemsUpdated"/> and <see cref="MaintenanceItemsUpdating"/> events.
        ''' </summary>
        Public Class MaintenanceItemsEventArgs
            Inherits EventArgs

            ''' <summary>
            ''' The row passed is the dataset row being written, or a copy of its original values
            ''' for a delete.
            ''' </summary>
            Public Sub New(ByVal row As MaintenanceItemsDataSet.MaintenanceItemsRow, _
                 ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            ''' <summary>
            ''' Gets which type of SQL statement was executed.
            ''' </summary>
            ''' <value>The <see cref="System.Data.StatementType"/> of the executed SQL statement.</value>
            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return (m_statementType)
                End Get
            End Property
            Private m_statementType As StatementType

            ''' <summary>
            ''' Gets or sets the  <see cref="MaintenanceItemsDataSet.MaintenanceItemsRow"/> sent through an 
            ''' <see cref="MaintenanceItemsUpdated"/> or <see cref="MaintenanceItemsUpdating"/> event.
            ''' </summary>
            Public Property Row() As MaintenanceItemsDataSet.MaintenanceItemsRow
                Get
                    Return (m_dataRow)
                End Get
                Set(ByVal value As MaintenanceItemsDataSet.MaintenanceItemsRow)
                    m_dataRow = value
                End Set
            End Property
            Private m_dataRow As MaintenanceItemsDataSet.MaintenanceItemsRow
        End Class

#End Region ' MaintenanceItemsUpdateHandler

#Region " Exceptions "

        ''' <summary>
        ''' Thrown by Fill when no record has the requested MaintenanceItemID. The protected
        ''' constructor supports deserialization.
        ''' </summary>
        <Serializable()> Public Class MaintenanceItemsNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, _
                ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region ' Exceptions

    End Class

End Namespace
