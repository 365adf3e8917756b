' Reads and writes the MedicalConditions table of a SQL Server Compact database into a typed
' MedicalConditionsDataSet through the Deklarit data layer. Each public call that touches the
' database first builds a fresh DataStore and resets state through InitializeMembers, then takes a
' connection bound to the current transaction, and disposes the store through Cleanup at the end.
' The helper steps share instance fields, so one instance serves one call at a time. Reads open a
' scan whose reader and current row live in fields, and LoadDataMedicalconditions then skips and
' copies rows into the table. Update walks the changed rows inside one database transaction,
' sorting each into insert, delete or update, and raises MedicalConditionsUpdating before and
' MedicalConditionsUpdated after each statement.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data

Imports Deklarit

Namespace MPBF.SQLCE

    'Class: MedicalConditionsDataAdapter
    '	<summary>
    '	DataAdapter implementation for table 'MedicalConditions'
    '	</summary>
    '<remarks>
    '
    '</remarks>
    Public Class MedicalConditionsDataAdapter
        Implements IDataAdapter, IMedicalConditionsDataAdapter

        ''' <summary>
        ''' Typed dataset the current call reads into or writes from; the load and save paths
        ''' replace the placeholder made in InitializeMembers with the caller's dataset.
        ''' </summary>
        Private MedicalConditionsSet As MedicalConditionsDataSet
        ''' <summary>
        ''' Transaction used whenever a connection is taken; if it is still Nothing, Initialize
        ''' fills it from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Current row shared by the scan, load and write steps: scans copy database values into
        ''' it, LoadRowMedicalconditions adds it to the table, and Update's loop points it at each
        ''' row being saved.
        ''' </summary>
        Private rowMedicalConditions As MedicalConditionsDataSet.MedicalConditionsRow
        ''' <summary>
        ''' Created only by GetFillParameters; once its first value is set, the parameterless typed
        ''' Fill loads that one key instead of every row.
        ''' </summary>
        Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()

        ' SELECT queries
        Private ReadOnly m_SelectString122 As String = "TM1.[MedicalConditionGUID], TM1.[MedicalConditionDescription]"

        ''' <summary>
        ''' 1 while the current scan or lookup stands on a row, 0 otherwise;
        ''' FillByMedicalConditionGUID turns it into its Boolean result.
        ''' </summary>
        Private RcdFound122 As Short
        Private IsModified As Short
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private _Gxremove As Boolean
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command and reader of the COUNT query in GetInternalRecordCount.
        ''' </summary>
        Private cmMedicalConditionsSelect1 As ReadWriteCommand
        Private MedicalConditionsSelect1 As IDataReader
        ''' <summary>
        ''' Command and reader of the open row scan: ScanStart and ScanByMedicalConditionGUID open
        ''' them, ScanNext and SkipNext advance the reader and store Read's result in HasMoreRows,
        ''' and ScanEnd closes the reader.
        ''' </summary>
        Private cmMedicalConditionsSelect3 As ReadWriteCommand
        Private MedicalConditionsSelect3 As IDataReader
        ''' <summary>
        ''' Statement kind of the row being processed, derived from its RowState in
        ''' ReadRowMedicalconditions and passed to the Updating event.
        ''' </summary>
        Private Gx_mode As StatementType
        Private sMode122 As StatementType
        ''' <summary>
        ''' Description as first read: the Original version for rows that already existed, the
        ''' current value for added rows.
        ''' </summary>
        Private m__MedicalConditionDescriptionOriginal As Object

        ''' <summary>
        ''' No setup here; each database call prepares its own state through InitializeMembers.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Needed at the start of each database call because Cleanup disposes dsDefault at the end
        ''' of every one, so a new DataStore with the configured connection string and transaction
        ''' slot is built each time.
        ''' </summary>
        Private Sub InitializeMembers()
            MedicalConditionsSet = New MedicalConditionsDataSet()
            Initialize()
            dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Set before a call to enlist it in an existing transaction; the value persists across
        ''' calls, since Initialize replaces it only when it is Nothing.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get

            Set(ByVal value As IDbTransaction)
                daCurrentTransaction = value
            End Set

        End Property

        ''' <summary>
        ''' Always Passthrough; assigned values are discarded.
        ''' </summary>
        <DebuggerNonUserCodeAttribute()> _
        Public Property MissingMappingAction() As MissingMappingAction Implements _
           IDataAdapter.MissingMappingAction
            Get
                Return (MissingMappingAction.Passthrough)
            End Get
            Set(ByVal value As MissingMappingAction)
                ' Do nothing...
            End Set
        End Property

        ''' <summary>
        ''' Always Ignore; assigned values are discarded.
        ''' </summary>
        <DebuggerNonUserCodeAttribute()> _
        Public Property MissingSchemaAction() As MissingSchemaAction Implements _
           IDataAdapter.MissingSchemaAction
            Get
                Return (MissingSchemaAction.Ignore)
            End Get
            Set(ByVal value As MissingSchemaAction)
                ' Do nothing...
            End Set
        End Property

        ''' <summary>
        ''' A new empty collection on every read, so mappings added to it are not kept.
        ''' </summary>
        <DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements _
           IDataAdapter.TableMappings
            Get
                Dim tm As New Common.DataTableMappingCollection()
                Return (tm)
            End Get
        End Property

        ''' <summary>
        ''' Reads nothing from the database and does not use schemaType; returns the tables the
        ''' dataset already holds, so a set with one table gives a one-element array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables

        End Function

        ''' <summary>
        ''' Takes the key from the record's MedicalConditionGUID column and loads that one
        ''' condition; the column must hold a Guid or the CType throws.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet, ByVal dataRecord As IDataRecord) As Integer

            Return Fill(dataSet, CType(dataRecord("MedicalConditionGUID"), Guid))

        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, taking the key from a DataRow.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet, ByVal dataRecord As DataRow) As Integer

            Return Fill(dataSet, CType(dataRecord("MedicalConditionGUID"), Guid))

        End Function

        ''' <summary>
        ''' Throws MedicalConditionsNotFoundException, with a message built from the resource
        ''' strings, when no row has the key; otherwise returns 0, not a row count.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet, ByVal medicalConditionGUID As Guid) As Integer Implements IMedicalConditionsDataAdapter.Fill

            If Not FillByMedicalConditionGUID(dataSet, medicalConditionGUID) Then
                Throw New MedicalConditionsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MedicalConditions")))
            End If

            Return 0

        End Function

        ''' <summary>
        ''' Loads one key when GetFillParameters was called and its value set, otherwise the whole
        ''' table; returns 0 either way.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet) As Integer Implements IMedicalConditionsDataAdapter.Fill

            ' The parameter value passes through ToString into the Guid constructor, so a value
            ' whose text is not a GUID throws FormatException.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then

                '	Filter based on parameter(s) passed
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))

            Else

                '	Fill all records...

                Try

                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    MedicalConditionsSet = dataSet

                    ' Start 0 and maxRows -1: -1 never equals the loaded count, so no upper limit
                    ' applies.
                    LoadChildMedicalconditions(0, -1)

                    ' Loaded rows are in the Added state; AcceptChanges makes them Unchanged so a
                    ' later Update does not insert them again.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try

            End If

            Return (0)

        End Function

        ''' <summary>
        ''' Returns True when the row was found and added, False otherwise, without throwing for a
        ''' missing key.
        ''' </summary>
        Public Overridable Function FillByMedicalConditionGUID(ByVal dataSet As MedicalConditionsDataSet, ByVal medicalConditionGUID As Guid) As Boolean Implements IMedicalConditionsDataAdapter.FillByMedicalConditionGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                MedicalConditionsSet = dataSet

                ' A detached row carries the key to ScanByMedicalConditionGUID's parameter; the
                ' scan then overwrites that same row with the fetched values, and it joins the
                ' table only if found.
                rowMedicalConditions = MedicalConditionsSet.MedicalConditions.NewMedicalConditionsRow()

                rowMedicalConditions.MedicalConditionGUID = medicalConditionGUID


                LoadByMedicalConditionGUID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            ' LoadDataMedicalconditions leaves RcdFound122 at 1 when it loaded at least one row.
            Return (RcdFound122 <> 0)

        End Function

        ''' <summary>
        ''' A typed dataset is filled directly; any other dataset receives the rows through a
        ''' temporary typed set that is merged in, bringing the MedicalConditions table and its
        ''' schema with it.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements _
           IDataAdapter.Fill, IMedicalConditionsDataAdapter.Fill

            MedicalConditionsSet = TryCast(dataSet, MedicalConditionsDataSet)

            If Not MedicalConditionsSet Is Nothing Then
                Return (Fill(MedicalConditionsSet))
            Else

                MedicalConditionsSet = New MedicalConditionsDataSet()
                Fill(MedicalConditionsSet)
                dataSet.Merge(MedicalConditionsSet)

                Return (0)

            End If

        End Function

        ''' <summary>
        ''' The whole table is read in GUID order and rows are skipped on the client; e.g. startRow
        ''' 2 and maxRows 3 on ten rows keeps the 3rd, 4th and 5th rows, and maxRows -1 keeps all
        ''' rows after the start.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As MedicalConditionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMedicalConditionsDataAdapter.FillPage

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


                MedicalConditionsSet = dataSet


                LoadChildMedicalconditions(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            Return (0)

        End Function

        ''' <summary>
        ''' The count is assigned to the function name, and Finally disposes the store whether or
        ''' not the query succeeds.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IMedicalConditionsDataAdapter.GetRecordCount

            Try

                InitializeMembers()

                GetRecordCount = GetInternalRecordCount()

            Finally
                Cleanup()
            End Try

        End Function

        ''' <summary>
        ''' Needs dsDefault from InitializeMembers; reads column 0 of the COUNT result, and a DBNull
        ''' there counts as 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


            cmMedicalConditionsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) " & _
                          "FROM [MedicalConditions] ", False)

            MedicalConditionsSelect1 = cmMedicalConditionsSelect1.FetchData

            If MedicalConditionsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = MedicalConditionsSelect1.GetInt32(0)
            End If

            MedicalConditionsSelect1.Close()

            Return (recordCount)

        End Function


        ''' <summary>
        ''' Builds the single GUID parameter once and returns the same array afterwards; setting its
        ''' Value makes the parameterless Fill filter by that key.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

            If (fillDataParameters Is Nothing) Then
                fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() _
                   {New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", _
                      SqlDbType.UniqueIdentifier)}
            End If

            Return (fillDataParameters)

        End Function

        ''' <summary>
        ''' Returns 0 however many rows were written.
        ''' </summary>
        Public Overloads Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements _
           IDataAdapter.Update, IMedicalConditionsDataAdapter.Update

            InitializeMembers()

            ' Any DataSet that is not a MedicalConditionsDataSet gives Nothing here, so the branch
            ' below handles it as it handles Nothing.
            MedicalConditionsSet = TryCast(dataSet, MedicalConditionsDataSet)

            ' The connection is taken before the type check; a dataset that is not typed ends in
            ' Cleanup and an ArgumentException with a resource message.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not MedicalConditionsSet Is Nothing Then

                Try

                    ' All statements of this call share one transaction: any exception rolls back
                    ' every row's statement and leaves the row states untouched, because
                    ' AcceptChanges runs only after Commit.
                    connDefault.BeginTransaction()

                    ' The loop variable is the field rowMedicalConditions itself, so the helpers
                    ' below reach the current row through it.
                    For Each rowMedicalConditions In MedicalConditionsSet.MedicalConditions

                        ' Unchanged rows are skipped without any statement or event.
                        If Deklarit.Data.Helpers.IsRowChanged(rowMedicalConditions) Then
                            ' Must run first: it sets Gx_mode and _Gxremove, and for deleted rows
                            ' swaps the field for a copy of the original values, which the delete
                            ' statement needs for the key.
                            ReadRowMedicalconditions()
                            ' Added is tested first, then deleted; every other changed row is
                            ' treated as modified.
                            If rowMedicalConditions.RowState = DataRowState.Added Then
                                InsertMedicalconditions()
                            ElseIf _Gxremove Then
                                Delete()

                            Else
                                UpdateMedicalconditions()
                            End If

                        End If

                    Next

                    connDefault.Commit()
                    ' After commit, AcceptChanges makes saved rows Unchanged and removes deleted
                    ' ones from the table.
                    dataSet.AcceptChanges()

                Catch ex As Exception
                    ' Rollback runs before Finally disposes the store, and the exception then
                    ' reaches the caller.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try

            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return (0)

        End Function

        ''' <summary>
        ''' Attaches the current row; the caller must then create a new row before the next scan
        ''' step, or the scan would overwrite the row just added.
        ''' </summary>
        Private Sub LoadRowMedicalconditions()

            AddRowMedicalconditions()

        End Sub

        ''' <summary>
        ''' Prepares the current row for saving in Update's loop.
        ''' </summary>
        Private Sub ReadRowMedicalconditions()

            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowMedicalConditions.RowState)

            If rowMedicalConditions.RowState <> DataRowState.Added Then
                ' Modified and deleted rows have an Original version; added rows have none, so
                ' their current value is used.
                m__MedicalConditionDescriptionOriginal = rowMedicalConditions("MedicalConditionDescription", DataRowVersion.Original)
            Else
                m__MedicalConditionDescriptionOriginal = rowMedicalConditions("MedicalConditionDescription")
            End If

            _Gxremove = rowMedicalConditions.RowState = DataRowState.Deleted

            'If the row has been marked for deletion then copy the original row to current
            If _Gxremove Then
                ' Current values of a deleted DataRow cannot be read, so the field is replaced by
                ' a copy holding the original values.
                rowMedicalConditions = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowMedicalConditions), MedicalConditionsDataSet.MedicalConditionsRow)
            End If

        End Sub

        ''' <summary>
        ''' Looks up the current row's key and overwrites its two columns with the stored values,
        ''' setting RcdFound122 to 1 or 0; Gx_mode is saved and restored, so it ends unchanged.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim cm As ReadWriteCommand = connDefault.GetNewCommand("SELECT [MedicalConditionGUID], [MedicalConditionDescription] " & _
             "FROM [MedicalConditions] WHERE [MedicalConditionGUID] = ? ", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
            End If

            cm.SetParameter(0, rowMedicalConditions("MedicalConditionGUID"))

            Dim reader As IDataReader = cm.FetchData()

            If cm.HasMoreRows Then
                RcdFound122 = 1
                rowMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(reader, 0)
                rowMedicalConditions("MedicalConditionDescription") = dsDefault.Db.GetString(reader, 1)

                sMode122 = Gx_mode

                Gx_mode = StatementType.Select

                Gx_mode = sMode122

            Else
                RcdFound122 = 0
            End If

            reader.Close()

        End Sub

        ''' <summary>
        ''' Order: Updating event, INSERT, duplicate check, Updated event.
        ''' </summary>
        Private Sub InsertMedicalconditions()

            AfterConfirmMedicalconditions()

            Dim cm As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [MedicalConditions] ([MedicalConditionGUID], " & _
             "[MedicalConditionDescription]) VALUES (?, ?)", False)

            'If prepared statement with parameters has not yet been created, do so now...
            If cm.IDbCommand.Parameters.Count = 0 Then
                ' Parameters bind to the ? placeholders by position, so they are added in the
                ' column order of the statement; 200 is the description's size.
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionDescription", SqlDbType.NVarChar, 200))
            End If

            'Add ExistsOK flag to error mask 
            cm.ErrorMask = cm.ErrorMask Or ErrorMask.ExistsOK

            'pass 0: set the parameters
            cm.SetParameter(0, rowMedicalConditions("MedicalConditionGUID"))
            cm.SetParameter(1, rowMedicalConditions("MedicalConditionDescription"))

            'execute (pass 0)
            cm.ExecuteStmt()

            ' The ExistsOK flag set above lets a duplicate key come back through DupKey; it is
            ' raised here as the typed exception, which makes Update roll back.
            If cm.DupKey Then
                Throw New MedicalConditionsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            OnMedicalConditionsUpdated(New MedicalConditionsEventArgs(rowMedicalConditions, StatementType.Insert))

            EndLevelMedicalconditions()

        End Sub

        ''' <summary>
        ''' Writes only the description; the key selects the row and is never changed.
        ''' </summary>
        Private Sub UpdateMedicalconditions()

            AfterConfirmMedicalconditions()

            Dim cm As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [MedicalConditions] SET [MedicalConditionDescription]=?  " & _
             "WHERE [MedicalConditionGUID] = ?", False)

            'If prepared statement with parameters has not yet been created, do so now...
            'pass 0: set the parameters
            If cm.IDbCommand.Parameters.Count = 0 Then
                ' Parameter order follows the placeholders: the description for SET first, then
                ' the key for WHERE.
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionDescription", SqlDbType.NVarChar, 200))
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
            End If

            cm.SetParameter(0, rowMedicalConditions("MedicalConditionDescription"))
            cm.SetParameter(1, rowMedicalConditions("MedicalConditionGUID"))

            'execute (pass 0)
            cm.ExecuteStmt()

            OnMedicalConditionsUpdated(New MedicalConditionsEventArgs(rowMedicalConditions, StatementType.Update))

            EndLevelMedicalconditions()

        End Sub

        ''' <summary>
        ''' Gx_mode is set to Delete first so the Updating event reports a delete.
        ''' </summary>
        Private Sub Delete()

            Gx_mode = StatementType.Delete

            AfterConfirmMedicalconditions()

            Dim cm As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [MedicalConditions]  " & _
             "WHERE [MedicalConditionGUID] = ?", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
            End If

            'Add ForeignKeyOK flag to error mask 
            cm.ErrorMask = cm.ErrorMask Or ErrorMask.ForeignKeyOK

            cm.SetParameter(0, rowMedicalConditions("MedicalConditionGUID"))

            cm.ExecuteStmt()

            ' The ForeignKeyOK flag lets a foreign key conflict come back through ForeignKeyError;
            ' the referencing table is then queried to raise a typed exception naming
            ' ClientMedicalConditions.
            If cm.ForeignKeyError Then
                CheckDeleteErrorsMedicalconditions()
            End If

            OnMedicalConditionsUpdated(New MedicalConditionsEventArgs(rowMedicalConditions, StatementType.Delete))

            ' Marks the copy of the original values, made in ReadRowMedicalconditions, as deleted.
            rowMedicalConditions.Delete()

            ' Gx_mode is saved and restored around EndLevelMedicalconditions, so the method leaves
            ' it at its earlier value.
            sMode122 = Gx_mode

            Gx_mode = StatementType.Delete

            EndLevelMedicalconditions()

            Gx_mode = sMode122

        End Sub


        ''' <summary>
        ''' Throws ClientMedicalConditionsInvalidDeleteException when at least one
        ''' ClientMedicalConditions row still uses the key; the reader is closed on both paths.
        ''' </summary>
        Private Sub CheckDeleteErrorsMedicalconditions()

            Dim reader As IDataReader

            Dim cm As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientMedicalConditionGUID] FROM [ClientMedicalConditions] " & _
             "WHERE [MedicalConditionGUID] = ? ", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
            End If

            cm.SetParameter(0, rowMedicalConditions("MedicalConditionGUID"))

            reader = cm.FetchData()

            If cm.HasMoreRows Then
                reader.Close()
                Throw New ClientMedicalConditionsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedicalConditions"))
            End If

            reader.Close()

        End Sub

        ''' <summary>
        ''' Resets the modified flag after each written statement.
        ''' </summary>
        Private Sub EndLevelMedicalconditions()

            IsModified = 0

        End Sub


        ''' <summary>
        ''' startRow and maxRows do not change the query; paging happens in
        ''' LoadDataMedicalconditions. The key comes from the current row.
        ''' </summary>
        Private Sub ScanByMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[MedicalConditionGUID] = ?"

            ' Ordering by GUID gives a fixed row order, so page start positions stay the same
            ' between FillPage calls on unchanged data.
            Dim scanStmt As String = "SELECT " & m_SelectString122 & _
             "  FROM [MedicalConditions] TM1" & m_WhereString & _
             "  ORDER BY TM1.[MedicalConditionGUID] "

            cmMedicalConditionsSelect3 = connDefault.GetNewCommand(scanStmt, False)


            If cmMedicalConditionsSelect3.IDbCommand.Parameters.Count = 0 Then
                cmMedicalConditionsSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
            End If

            cmMedicalConditionsSelect3.SetParameter(0, rowMedicalConditions("MedicalConditionGUID"))


            MedicalConditionsSelect3 = cmMedicalConditionsSelect3.FetchData

            ' Reset before ScanLoadMedicalconditions so it reflects only this fetch.
            RcdFound122 = 0

            ScanLoadMedicalconditions()

        End Sub

        ''' <summary>
        ''' Reads the whole table in GUID order; no WHERE clause and no parameters.
        ''' </summary>
        Private Sub ScanStartMedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""

            'Begin building SQL query string
            Dim scanStmt As String = "SELECT " & m_SelectString122 & _
             "  FROM [MedicalConditions] TM1" & m_WhereString & _
             "  ORDER BY TM1.[MedicalConditionGUID] "

            cmMedicalConditionsSelect3 = connDefault.GetNewCommand(scanStmt, False)


            MedicalConditionsSelect3 = cmMedicalConditionsSelect3.FetchData

            RcdFound122 = 0

            ScanLoadMedicalconditions()

        End Sub

        ''' <summary>
        ''' Advances one row and copies it into the current row when one exists.
        ''' </summary>
        Private Sub ScanNextMedicalconditions()

            cmMedicalConditionsSelect3.HasMoreRows = MedicalConditionsSelect3.Read()

            RcdFound122 = 0

            ScanLoadMedicalconditions()

        End Sub

        ''' <summary>
        ''' Advances one row without copying anything; used to pass over rows before the page start.
        ''' </summary>
        Private Sub SkipNextMedicalconditions()

            cmMedicalConditionsSelect3.HasMoreRows = MedicalConditionsSelect3.Read()

            RcdFound122 = 0

            If cmMedicalConditionsSelect3.HasMoreRows Then
                RcdFound122 = 1
            End If

        End Sub

        ''' <summary>
        ''' Callers reset RcdFound122 to 0 beforehand, so it stays 0 once the reader is exhausted.
        ''' </summary>
        Private Sub ScanLoadMedicalconditions()

            Gx_mode = StatementType.Select

            If cmMedicalConditionsSelect3.HasMoreRows Then

                RcdFound122 = 1

                rowMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(MedicalConditionsSelect3, 0)
                rowMedicalConditions("MedicalConditionDescription") = dsDefault.Db.GetString(MedicalConditionsSelect3, 1)

            End If

        End Sub

        ''' <summary>
        ''' Called as the last step of LoadDataMedicalconditions.
        ''' </summary>
        Private Sub ScanEndMedicalconditions()

            MedicalConditionsSelect3.Close()

        End Sub

        ''' <summary>
        ''' Raised before each write with the current row and Gx_mode.
        ''' </summary>
        Private Sub AfterConfirmMedicalconditions()
            OnMedicalConditionsUpdating(New MedicalConditionsEventArgs(rowMedicalConditions, Gx_mode))
        End Sub

        ''' <summary>
        ''' The row gets the table's schema but stays detached until AddRowMedicalconditions.
        ''' </summary>
        Private Sub CreateNewRowMedicalconditions()

            rowMedicalConditions = MedicalConditionsSet.MedicalConditions.NewMedicalConditionsRow()

        End Sub

        ''' <summary>
        ''' Loads the whole table or a page of it, starting from a fresh detached row.
        ''' </summary>
        Private Sub LoadChildMedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowMedicalconditions()

            ' Saved and restored so the caller's EnforceConstraints setting survives the load.
            Dim enforceConstraintsSave As Boolean = MedicalConditionsSet.EnforceConstraints

            ' BeginLoadData turns off notifications, index maintenance and constraints until
            ' EndLoadData.
            MedicalConditionsSet.MedicalConditions.BeginLoadData()

            ScanStartMedicalconditions(startRow, maxRows)

            LoadDataMedicalconditions(startRow, maxRows)

            MedicalConditionsSet.MedicalConditions.EndLoadData()

            MedicalConditionsSet.EnforceConstraints = enforceConstraintsSave

        End Sub

        Private Sub LoadDataMedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' Each SkipNext passes one row: startRow 2 with the reader on row 1 ends on row 3,
            ' while a two-row table sets RcdFound122 to 0 on the second skip.
            While ((RcdFound122 <> 0) AndAlso (startRow > 0))
                SkipNextMedicalconditions()
                startRow = startRow - 1
            End While
            Dim count As Integer = 0
            If (RcdFound122 <> 0) Then
                ' Copies the row that skipping left the reader on, which has not been copied yet.
                ScanLoadMedicalconditions()
                ' maxRows -1 never equals count, so the loop runs to the end of the reader;
                ' maxRows 0 loads nothing.
                While ((RcdFound122 <> 0) AndAlso (count <> maxRows))
                    count = count + 1
                    ' Adds the current row, makes a fresh one, then reads the next row into it;
                    ' the last fresh row stays detached when the loop ends.
                    LoadRowMedicalconditions()
                    CreateNewRowMedicalconditions()
                    ScanNextMedicalconditions()
                End While
            End If
            ' The final read left RcdFound122 at 0, so it is set back to 1 to report that
            ' something was loaded.
            If (count > 0) Then
                RcdFound122 = 1
            End If
            ScanEndMedicalconditions()

        End Sub

        ''' <summary>
        ''' Same steps as LoadChildMedicalconditions for a key lookup, but uses the row
        ''' FillByMedicalConditionGUID prepared instead of creating one.
        ''' </summary>
        Private Sub LoadByMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceConstraintsSave As Boolean = MedicalConditionsSet.EnforceConstraints

            MedicalConditionsSet.MedicalConditions.BeginLoadData()

            ScanByMedicalConditionGUID(startRow, maxRows)

            LoadDataMedicalconditions(startRow, maxRows)

            MedicalConditionsSet.MedicalConditions.EndLoadData()

            MedicalConditionsSet.EnforceConstraints = enforceConstraintsSave

        End Sub

        Private Sub AddRowMedicalconditions()

            MedicalConditionsSet.MedicalConditions.AddMedicalConditionsRow(rowMedicalConditions)

        End Sub


#Region " MedicalConditionsUpdated Event "

        ''' <summary>
        ''' Event data for both events; Row can be replaced by a handler, but the adapter does not
        ''' read it back after raising.
        ''' </summary>
        Public Class MedicalConditionsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As MedicalConditionsDataSet.MedicalConditionsRow

            Public Sub New(ByVal row As MedicalConditionsDataSet.MedicalConditionsRow, ByVal statementType As StatementType)

                m_dataRow = row
                m_statementType = statementType

            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As MedicalConditionsDataSet.MedicalConditionsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal value As MedicalConditionsDataSet.MedicalConditionsRow)
                    m_dataRow = value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Raised after each insert, update or delete executes, while the transaction is still
        ''' open.
        ''' </summary>
        Public Event MedicalConditionsUpdated As MedicalConditionsUpdateEventHandler

        Private Sub OnMedicalConditionsUpdated(ByVal e As MedicalConditionsEventArgs)
            If Not (MedicalConditionsUpdatedEvent Is Nothing) Then
                RaiseEvent MedicalConditionsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each write; a handler that throws stops Update and triggers its rollback.
        ''' </summary>
        Public Event MedicalConditionsUpdating As MedicalConditionsUpdateEventHandler


        Private Sub OnMedicalConditionsUpdating(ByVal e As MedicalConditionsEventArgs)
            If Not (MedicalConditionsUpdatingEvent Is Nothing) Then
                RaiseEvent MedicalConditionsUpdating(Me, e)
            End If
        End Sub


#End Region


        ''' <summary>
        ''' Disposes the DataStore made by InitializeMembers; dsDefault must not be used again until
        ''' InitializeMembers runs.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the per-call state and loads the resource managers used for messages.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

            RcdFound122 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' A non-null placeholder until ReadRowMedicalconditions stores the real value.
            m__MedicalConditionDescriptionOriginal = New Object()
            IsModified = 0

            m_WhereString = ""

            ' Pick up any transaction set in a previous call to BeginTransaction
            If (Transaction Is Nothing) Then
                ' Thread.GetData returns Nothing when the slot holds nothing, so the transaction
                ' then stays Nothing.
                Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub

        ''' <summary>
        ''' Handler signature shared by MedicalConditionsUpdated and MedicalConditionsUpdating.
        ''' </summary>
        Public Delegate Sub MedicalConditionsUpdateEventHandler(ByVal sender As Object, _
         ByVal e As MedicalConditionsEventArgs)


#Region " CodeTemplate CustomExceptions.ttinclude "

        '---------------------------------------------------
        'exceptions
        '---------------------------------------------------

#Region " MedicalConditionsNotFoundException"

        ''' <summary>
        ''' Raised by the key-based Fill when no row has the key; constructors forward to
        ''' DataNotFoundException, including the serialization one.
        ''' </summary>
        <Serializable()> _
        Public Class MedicalConditionsNotFoundException
            Inherits DataNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region " MedicalConditionsDuplicateKeyException"

        ''' <summary>
        ''' Raised by InsertMedicalconditions when DupKey reports an existing key; constructors
        ''' forward to DuplicateKeyException.
        ''' </summary>
        <Serializable()> _
        Public Class MedicalConditionsDuplicateKeyException
            Inherits DuplicateKeyException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region " ClientMedicalConditionsInvalidDeleteException"

        ''' <summary>
        ''' Raised by CheckDeleteErrorsMedicalconditions when ClientMedicalConditions rows still use
        ''' the key; constructors forward to InvalidDeleteException.
        ''' </summary>
        <Serializable()> _
        Public Class ClientMedicalConditionsInvalidDeleteException
            Inherits InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#End Region

    End Class

End Namespace
