' Loads rows of the SQL Server Letters table into a typed LettersDataSet and writes changed rows
' back, for both IDataAdapter and ILettersDataAdapter callers. Each load or save calls
' InitializeMembers to build a fresh DataStore and reset state, then opens a connection with the
' current transaction, and disposes the DataStore in Cleanup. Reads go Fill or FillPage to
' LoadChildLetters to ScanStartLetters, or FillByLetterID to LoadByLetterID to ScanByLetterID;
' both then use ScanLoadLetters, ScanNextLetters and LoadDataLetters. Update runs every changed
' row inside one database transaction and sends it to InsertLetters, UpdateLetters or Delete, each
' raising LettersUpdating before and LettersUpdated after its statement. The methods share the
' current row, mode, found flag and open reader through instance fields, so overlapping calls on
' one instance would overwrite each other's state.
Option Explicit On
Option Strict On

Imports System.Data.Common
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Reflection
Imports System.Configuration
Imports System.Globalization
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.ComponentModel
Imports System.Security.Principal
Imports Deklarit.Security

Namespace MPBF.SQL

#Region "LettersDataAdapter"

    Public Class LettersDataAdapter
        Implements System.Data.IDataAdapter, ILettersDataAdapter

        ''' <summary>
        ''' Carries the row and the statement kind to LettersUpdating and LettersUpdated handlers.
        ''' </summary>
        Public Class LettersEventArgs
            Inherits EventArgs

            Public Sub New(ByVal row As LettersDataSet.LettersRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Dim returnValueAsIDbCommand As System.Data.StatementType
                    returnValueAsIDbCommand = m_statementType
                    Return returnValueAsIDbCommand
                End Get
            End Property

            ''' <summary>
            ''' The adapter writes from its own rowLetters field, not from this property, so
            ''' assigning a new Row here does not change what is saved; editing the fields of the
            ''' passed row during LettersUpdating does, because it is the same row object that the
            ''' following INSERT or UPDATE reads.
            ''' </summary>
            Public Property Row() As LettersDataSet.LettersRow
                Get
                    Dim returnValueAsIDbCommand As LettersDataSet.LettersRow
                    returnValueAsIDbCommand = m_dataRow
                    Return returnValueAsIDbCommand
                End Get
                Set(ByVal Value As LettersDataSet.LettersRow)
                    m_dataRow = Value
                End Set
            End Property

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As LettersDataSet.LettersRow
        End Class

        ''' <summary>
        ''' Thrown by the keyed Fill when FillByLetterID finds no row with the requested LetterID.
        ''' </summary>
        <Serializable()> _
        Public Class LettersNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckOptimisticConcurrencyLetters when the command reports that the row is
        ''' locked.
        ''' </summary>
        <Serializable()> _
        Public Class LettersDataLockedException
            Inherits Deklarit.DataLockedException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckOptimisticConcurrencyLetters when the row is gone, or when its stored
        ''' description or file location no longer match the values originally loaded.
        ''' </summary>
        <Serializable()> _
        Public Class LettersDataChangedException
            Inherits Deklarit.DataChangedException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckDeleteErrorsLetters when a Contacts row still refers to the letter being
        ''' deleted.
        ''' </summary>
        <Serializable()> _
        Public Class ContactsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        Public Delegate Sub LettersUpdateEventHandler(ByVal sender As Object, ByVal e As LettersEventArgs)

        ''' <summary>
        ''' Target of the current load or save; InitializeMembers replaces it with an empty set, and
        ''' each public method then points it at the caller's dataset.
        ''' </summary>
        Private LettersSet As LettersDataSet
        ''' <summary>
        ''' Passed to every GetReadWriteConnection call; when unset, Initialize takes it from the
        ''' thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As System.Data.IDbTransaction
        ''' <summary>
        ''' The current row: it carries the key for a lookup, receives column values during a scan,
        ''' or holds the row being saved during Update.
        ''' </summary>
        Private rowLetters As LettersDataSet.LettersRow
        ''' <summary>
        ''' Created by GetFillParameters; once its single value is set, Fill(LettersDataSet) loads
        ''' only that LetterID.
        ''' </summary>
        Private fillDataParameters As DbParameter()
        ''' <summary>
        ''' Column list for every scan query; its order fixes the ordinals 0, 1 and 2 that
        ''' ScanLoadLetters reads.
        ''' </summary>
        Private ReadOnly m_SelectString45 As String = "TM1.[LetterID], TM1.[LetterDescription], TM1.[LetterFileLocation]"

        ''' <summary>
        ''' Must run before any database access, because dsDefault only exists after this; it also
        ''' discards the previous LettersSet.
        ''' </summary>
        Private Sub InitializeMembers()

            LettersSet = New LettersDataSet()

            Initialize()

            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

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
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' A new empty collection is returned on every get and the setter is ignored, so mappings
        ''' added by a caller are lost.
        ''' </summary>
        Public Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                TableMappings = New System.Data.Common.DataTableMappingCollection
            End Get
            Set(ByVal Value As System.Data.ITableMappingCollection)
            End Set
        End Property

        ''' <summary>
        ''' Does not touch the database and ignores schemaType; it just returns the tables already
        ''' present in dataSet.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

            Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable

            dataSet.Tables.CopyTo(dataTables, 0)

            FillSchema = dataTables

        End Function

        ''' <summary>
        ''' The LetterID column is converted with CType, so a DBNull there fails before any query
        ''' runs.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As LettersDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer

            Fill = Fill(dataSet, CType(dataRecord("LetterID"), Integer))

        End Function

        Public Overridable Function Fill(ByVal dataSet As LettersDataSet, ByVal dataRecord As System.Data.DataRow) As Integer

            Fill = Fill(dataSet, CType(dataRecord("LetterID"), Integer))

        End Function

        ''' <summary>
        ''' Wraps FillByLetterID and turns its False result into LettersNotFoundException, with the
        ''' message built from the "inex" resource and the table name from the "Tables" resources.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As LettersDataSet, ByVal letterID As Integer) As Integer Implements ILettersDataAdapter.Fill

            If Not FillByLetterID(dataSet, letterID) Then
                Throw New LettersNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Letters")))
            End If

            'No rows affected
            Return 0

        End Function

        ''' <summary>
        ''' A set fill parameter switches to a keyed load, which throws when the letter is missing;
        ''' otherwise every row is loaded. The value goes through ToString and Integer.Parse, so 42
        ''' becomes "42" and then 42, while non-numeric text throws.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As LettersDataSet) As Integer Implements ILettersDataAdapter.Fill

            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
            Else
                Try

                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    LettersSet = dataSet

                    ' startRow 0 with maxRows -1 selects the unlimited query shape, so every
                    ' Letters row is read.
                    LoadChildLetters(0, -1)

                    ' Marks the loaded rows Unchanged, so a later Update does not insert them
                    ' again.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try
            End If

            'No rows affected
            Return 0

        End Function

        ''' <summary>
        ''' Uses a row that is created but not added to the table purely to carry the key into
        ''' ScanByLetterID; the Boolean result comes from RcdFound45, which survives Cleanup.
        ''' </summary>
        Public Overridable Function FillByLetterID(ByVal dataSet As LettersDataSet, ByVal letterID As Integer) As Boolean Implements ILettersDataAdapter.FillByLetterID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                LettersSet = dataSet
                rowLetters = LettersSet.Letters.NewLettersRow

                rowLetters.LetterID = letterID

                LoadByLetterID(0, -1)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            ' LoadDataLetters leaves RcdFound45 at 1 when it loaded at least one row.
            If RcdFound45 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function


        ''' <summary>
        ''' A typed LettersDataSet is filled directly; any other DataSet is filled through a
        ''' temporary LettersDataSet that is then merged in.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ILettersDataAdapter.Fill
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            LettersSet = TryCast(dataSet, LettersDataSet)

            If Not (LettersSet Is Nothing) Then
                Fill = Fill(LettersSet)
            Else
                LettersSet = New LettersDataSet
                Fill(LettersSet)
                dataSet.Merge(LettersSet)
                'No rows affected
                Fill = 0
            End If

        End Function

        ''' <summary>
        ''' startRow is a zero-based offset and maxRows the page size; for example startRow 20 and
        ''' maxRows 10 ask for ROW_NUMBER 21 to 30, while a negative maxRows loads everything.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As LettersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ILettersDataAdapter.FillPage

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                LettersSet = dataSet

                LoadChildLetters(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            'No rows affected
            Return 0

        End Function

        Public Overridable Function GetRecordCount() As Integer Implements ILettersDataAdapter.GetRecordCount

            Dim returnValue As Integer

            Try
                InitializeMembers()
                returnValue = GetInternalRecordCount()

            Finally
                Cleanup()
            End Try
            Return returnValue
        End Function


        ''' <summary>
        ''' Reads ordinal 0 straight after FetchData, with no Read call, and reports a DBNull count
        ''' as 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmLettersSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Letters] WITH (NOLOCK) ", False)

            LettersSelect1 = cmLettersSelect1.FetchData()

            If LettersSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = LettersSelect1.GetInt32(0)
            End If

            LettersSelect1.Close()

            Return recordCount

        End Function

        ''' <summary>
        ''' Creates one Int32 parameter named LetterID through the SqlClient provider factory on
        ''' first use and returns the same array afterwards, so a Value set by the caller is seen by
        ''' the next Fill.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

            If (fillDataParameters Is Nothing) Then
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameter As DbParameter = factory.CreateParameter
                parameter.ParameterName = "LetterID"
                parameter.DbType = System.Data.DbType.Int32
                fillDataParameters = New DbParameter() {parameter}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Saves every changed row in one database transaction; any exception rolls all of it back
        ''' and is thrown again.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ILettersDataAdapter.Update

            InitializeMembers()
            LettersSet = TryCast(dataSet, LettersDataSet)

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If (Not LettersSet Is Nothing) Then

                Try
                    connDefault.BeginTransaction()

                    ' The loop variable is the rowLetters field itself, which is how
                    ' ReadRowLetters and the insert, update and delete methods see the current
                    ' row.
                    For Each rowLetters In LettersSet.Letters
                        If Helpers.IsRowChanged(rowLetters) Then

                            ReadRowLetters()

                            ' Added rows are inserted, rows flagged by ReadRowLetters as deleted
                            ' are deleted, and the rest are updated.
                            If rowLetters.RowState = DataRowState.Added Then
                                InsertLetters()
                            ElseIf _Gxremove Then
                                Delete()
                            Else
                                UpdateLetters()
                            End If
                        End If
                    Next
                    connDefault.Commit()

                    ' Runs only after the commit, so on failure the rows keep their Added,
                    ' Modified or Deleted states and the same dataset can be saved again.
                    dataSet.AcceptChanges()

                Catch ex As System.Exception
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try

            Else
                ' This is reached when dataSet is Nothing, and for a DataSet of another type, which
                ' the TryCast above turns into Nothing.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0
        End Function


        ''' <summary>
        ''' Adds the row filled by ScanLoadLetters to the Letters table.
        ''' </summary>
        Private Sub LoadRowLetters()
            AddRowLetters()
        End Sub

        ''' <summary>
        ''' Captures the column values that CheckOptimisticConcurrencyLetters compares against the
        ''' database. Added rows have no Original version, so their current values are taken;
        ''' deleted rows cannot be read in their current version, so the row is swapped for a copy
        ''' built from its original values, which Delete then reads its key from.
        ''' </summary>
        Private Sub ReadRowLetters()

            Gx_mode = Mode.FromRowState(rowLetters.RowState)

            If Not (rowLetters.RowState = DataRowState.Added) Then
                m__LetterDescriptionOriginal = rowLetters("LetterDescription", DataRowVersion.Original)
                m__LetterFileLocationOriginal = rowLetters("LetterFileLocation", DataRowVersion.Original)
            Else
                m__LetterDescriptionOriginal = rowLetters("LetterDescription")
                m__LetterFileLocationOriginal = rowLetters("LetterFileLocation")
            End If

            _Gxremove = (rowLetters.RowState = DataRowState.Deleted)
            If _Gxremove Then
                rowLetters = DirectCast(DataSetUtil.CloneOriginalDataRow(rowLetters), LettersDataSet.LettersRow)
            End If
        End Sub

        ''' <summary>
        ''' Reads one row by key into rowLetters and sets RcdFound45 to 1 or 0; the Gx_mode save and
        ''' restore leaves the mode as it was.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim cmLettersSelect2 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [LetterID], [LetterDescription], [LetterFileLocation] FROM [Letters] WITH (NOLOCK) WHERE [LetterID] = @LetterID ", False)

            ' Parameters are added only when the command has none, so a command that already
            ' carries @LetterID does not get a second one; the same check guards every command
            ' below.
            If cmLettersSelect2.IDbCommand.Parameters.Count = 0 Then
                cmLettersSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))
            End If

            cmLettersSelect2.SetParameter(0, rowLetters.Item("LetterID"))

            Dim LettersSelect2 As System.Data.IDataReader = cmLettersSelect2.FetchData

            If cmLettersSelect2.HasMoreRows Then
                RcdFound45 = 1

                rowLetters.Item("LetterID") = dsDefault.Db.GetInt32(LettersSelect2, 0)
                rowLetters.Item("LetterDescription") = dsDefault.Db.GetString(LettersSelect2, 1)
                rowLetters.Item("LetterFileLocation") = dsDefault.Db.GetString(LettersSelect2, 2)

                sMode45 = Gx_mode
                Gx_mode = System.Data.StatementType.Select

                Gx_mode = sMode45
            Else
                RcdFound45 = 0

            End If

            LettersSelect2.Close()
        End Sub

        ''' <summary>
        ''' Skipped for inserts. The row is read WITH (UPDLOCK) inside the open transaction, so it
        ''' stays locked until commit or rollback; for example, if "Welcome" was loaded as the
        ''' description and another user has since saved "Hello", the comparison fails and nothing
        ''' is written.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyLetters()

            If Not (Gx_mode = System.Data.StatementType.Insert) Then

                Dim cmLettersSelect3 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [LetterID], [LetterDescription], [LetterFileLocation] FROM [Letters] WITH (UPDLOCK) WHERE [LetterID] = @LetterID ", False)

                If cmLettersSelect3.IDbCommand.Parameters.Count = 0 Then
                    cmLettersSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))
                End If

                cmLettersSelect3.SetParameter(0, rowLetters.Item("LetterID"))

                Dim LettersSelect3 As System.Data.IDataReader = cmLettersSelect3.FetchData

                If cmLettersSelect3.Locked Then
                    LettersSelect3.Close()
                    Throw New LettersDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Letters")))
                End If

                ' Only the description and file location are compared; the key is already matched
                ' by the WHERE clause, and a missing row counts as changed.
                If Not cmLettersSelect3.HasMoreRows OrElse Not StringUtil.ObjectStringEquals(Me.m__LetterDescriptionOriginal, dsDefault.Db.GetString(LettersSelect3, 1)) OrElse Not StringUtil.ObjectStringEquals(Me.m__LetterFileLocationOriginal, dsDefault.Db.GetString(LettersSelect3, 2)) Then
                    LettersSelect3.Close()
                    Throw New LettersDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Letters")))
                End If
                LettersSelect3.Close()

            End If

        End Sub

        ''' <summary>
        ''' Order: concurrency check (a no-op for inserts), LettersUpdating, INSERT, read back the
        ''' new key, LettersUpdated.
        ''' </summary>
        Private Sub InsertLetters()

            CheckOptimisticConcurrencyLetters()


            AfterConfirmLetters()

            ' LetterID is not in the column list, so the database assigns it and the trailing
            ' SELECT SCOPE_IDENTITY() returns it in the same batch.
            Dim cmLettersInsert As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Letters] ([LetterDescription], [LetterFileLocation]) VALUES (@LetterDescription, @LetterFileLocation); SELECT SCOPE_IDENTITY()", False)
            If cmLettersInsert.IDbCommand.Parameters.Count = 0 Then
                cmLettersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterDescription", System.Data.DbType.AnsiString))
                ' Only the file location parameter is given a size, 200; the description parameter
                ' has none.
                cmLettersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterFileLocation", System.Data.DbType.AnsiString, 200))
            End If

            cmLettersInsert.ErrorMask = cmLettersInsert.ErrorMask Or ErrorMask.ReturnsValue

            cmLettersInsert.SetParameter(0, rowLetters.Item("LetterDescription"))
            cmLettersInsert.SetParameter(1, rowLetters.Item("LetterFileLocation"))


            Dim LettersInsert As System.Data.IDataReader = cmLettersInsert.FetchData

            ' SCOPE_IDENTITY comes back as a decimal, so it is read with GetDecimal and converted;
            ' 17D becomes 17 and is stored in the row, so the caller's dataset holds the key the
            ' database assigned.
            rowLetters.LetterID = System.Convert.ToInt32(LettersInsert.GetDecimal(0))


            LettersInsert.Close()

            OnLettersUpdated(New LettersEventArgs(rowLetters, System.Data.StatementType.Insert))

            EndLevelLetters()
        End Sub

        ''' <summary>
        ''' Checks concurrency, raises LettersUpdating, then writes the row's current description
        ''' and file location by key.
        ''' </summary>
        Private Sub UpdateLetters()

            CheckOptimisticConcurrencyLetters()
            AfterConfirmLetters()


            Dim cmLettersUpdate As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("UPDATE [Letters] SET [LetterDescription]=@LetterDescription, [LetterFileLocation]=@LetterFileLocation  WHERE [LetterID] = @LetterID", False)

            If cmLettersUpdate.IDbCommand.Parameters.Count = 0 Then
                cmLettersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterDescription", System.Data.DbType.AnsiString))
                cmLettersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterFileLocation", System.Data.DbType.AnsiString, 200))
                cmLettersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))
            End If

            cmLettersUpdate.SetParameter(0, rowLetters.Item("LetterDescription"))
            cmLettersUpdate.SetParameter(1, rowLetters.Item("LetterFileLocation"))


            cmLettersUpdate.SetParameter(2, rowLetters.Item("LetterID"))

            cmLettersUpdate.ExecuteStmt()

            OnLettersUpdated(New LettersEventArgs(rowLetters, System.Data.StatementType.Update))

            EndLevelLetters()
        End Sub

        ''' <summary>
        ''' Gx_mode is set to Delete first so the concurrency check runs and LettersUpdating reports
        ''' a delete.
        ''' </summary>
        Private Sub Delete()

            Gx_mode = System.Data.StatementType.Delete

            CheckOptimisticConcurrencyLetters()



            AfterConfirmLetters()

            Dim cmLettersDelete As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Letters]  WHERE [LetterID] = @LetterID", False)
            If cmLettersDelete.IDbCommand.Parameters.Count = 0 Then
                cmLettersDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))
            End If
            ' Adds FkNoAction to the command's error mask; the command's ForeignKeyError flag is
            ' tested after execution.
            cmLettersDelete.ErrorMask = cmLettersDelete.ErrorMask Or ErrorMask.FkNoAction

            cmLettersDelete.SetParameter(0, rowLetters.Item("LetterID"))

            cmLettersDelete.ExecuteStmt()

            'Let's check if it failed foreign key test
            If cmLettersDelete.ForeignKeyError Then
                CheckDeleteErrorsLetters()
            End If

            OnLettersUpdated(New LettersEventArgs(rowLetters, System.Data.StatementType.Delete))

            rowLetters.Delete()
            ' The mode is saved and restored around EndLevelLetters so it runs in Delete mode
            ' without changing the mode seen afterwards.
            Me.sMode45 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete
            EndLevelLetters()
            Gx_mode = sMode45

        End Sub

        ''' <summary>
        ''' Looks for any Contacts row still pointing at this letter and throws if one exists; if
        ''' none is found it returns quietly and Delete goes on to raise LettersUpdated.
        ''' </summary>
        Private Sub CheckDeleteErrorsLetters()

            Dim cmLettersSelect5 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ContactGUID] FROM [Contacts] WITH (NOLOCK) WHERE [LetterID] = @LetterID ", False)
            If cmLettersSelect5.IDbCommand.Parameters.Count = 0 Then
                cmLettersSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))
            End If

            cmLettersSelect5.SetParameter(0, rowLetters.Item("LetterID"))

            Dim LettersSelect5 As System.Data.IDataReader = cmLettersSelect5.FetchData

            If cmLettersSelect5.HasMoreRows Then
                LettersSelect5.Close()
                Throw New ContactsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Contacts"))
            End If
            LettersSelect5.Close()

        End Sub

        ''' <summary>
        ''' Only clears IsModified, which nothing else here reads.
        ''' </summary>
        Private Sub EndLevelLetters()
            IsModified = 0
        End Sub


        Private Sub ScanByLetterID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[LetterID] = @LetterID"

            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' For a first page a plain TOP is enough; maxRows 10 gives SELECT TOP 10
                    ' ordered by LetterID.
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString45 & "  FROM [Letters] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LetterID]"

                Else
                    ' For a later page rows are numbered by LetterID and filtered; startRow 5 and
                    ' maxRows 5 give BETWEEN 6 AND 10.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString45 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[LetterID] ) AS DK_PAGENUM   FROM [Letters] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If
            Else
                scmdbuf = "SELECT " & m_SelectString45 & " FROM [Letters] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LetterID] "

            End If
            cmLettersSelect4 = connDefault.GetCommand(scmdbuf, False)

            If cmLettersSelect4.IDbCommand.Parameters.Count = 0 Then
                cmLettersSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))
            End If

            cmLettersSelect4.SetParameter(0, rowLetters.Item("LetterID"))

            LettersSelect4 = cmLettersSelect4.FetchData

            ' Reset before ScanLoadLetters, which sets it to 1 only if the reader is on a row.
            RcdFound45 = 0

            ScanLoadLetters()

            LoadDataLetters(maxRows)
        End Sub


        ''' <summary>
        ''' Same as ScanByLetterID without a filter; the resulting reader stays open in
        ''' LettersSelect4 until ScanEndLetters.
        ''' </summary>
        Private Sub ScanStartLetters(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""

            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString45 & "  FROM [Letters] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LetterID]"

                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString45 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[LetterID] ) AS DK_PAGENUM   FROM [Letters] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString45 & " FROM [Letters] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[LetterID] "
            End If
            cmLettersSelect4 = connDefault.GetCommand(scmdbuf, False)

            LettersSelect4 = cmLettersSelect4.FetchData

            RcdFound45 = 0

            ScanLoadLetters()

            LoadDataLetters(maxRows)

        End Sub

        ''' <summary>
        ''' Stores the result of Read in HasMoreRows, so ScanLoadLetters stops copying once the
        ''' reader is exhausted.
        ''' </summary>
        Private Sub ScanNextLetters()

            cmLettersSelect4.HasMoreRows = LettersSelect4.Read()
            RcdFound45 = 0

            ScanLoadLetters()

        End Sub

        ''' <summary>
        ''' Copies the reader's current columns into rowLetters without adding the row to the table;
        ''' LoadRowLetters does that.
        ''' </summary>
        Private Sub ScanLoadLetters()

            Gx_mode = System.Data.StatementType.Select

            If cmLettersSelect4.HasMoreRows Then
                RcdFound45 = 1
                rowLetters.Item("LetterID") = dsDefault.Db.GetInt32(LettersSelect4, 0)
                rowLetters.Item("LetterDescription") = dsDefault.Db.GetString(LettersSelect4, 1)
                rowLetters.Item("LetterFileLocation") = dsDefault.Db.GetString(LettersSelect4, 2)
            End If
        End Sub

        Private Sub ScanEndLetters()
            LettersSelect4.Close()
        End Sub

        ''' <summary>
        ''' Raises LettersUpdating before the statement runs; an exception from a handler propagates
        ''' into Update's Catch and rolls the transaction back.
        ''' </summary>
        Private Sub AfterConfirmLetters()
            OnLettersUpdating(New LettersEventArgs(rowLetters, Gx_mode))
        End Sub

        Private Sub CreateNewRowLetters()
            rowLetters = LettersSet.Letters.NewLettersRow()
        End Sub

        ''' <summary>
        ''' Needs a fresh blank row before scanning, since ScanLoadLetters writes into rowLetters.
        ''' BeginLoadData and EndLoadData bracket the scan, and the constraint setting is restored
        ''' afterwards.
        ''' </summary>
        Private Sub LoadChildLetters(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowLetters()
            Dim savedEnforce As Boolean

            savedEnforce = LettersSet.EnforceConstraints


            LettersSet.Letters.BeginLoadData()
            ScanStartLetters(startRow, maxRows)
            LettersSet.Letters.EndLoadData()

            LettersSet.EnforceConstraints = savedEnforce

        End Sub

        ''' <summary>
        ''' Each pass adds the filled row, creates a blank one and reads the next record. The loop
        ''' ends when no record is left or rowCount reaches maxRows; for example three records with
        ''' maxRows 2 add two rows, and maxRows -1 never matches, so every record is added.
        ''' </summary>
        Private Sub LoadDataLetters(ByVal maxRows As Integer)

            Dim rowCount As Integer
            rowCount = 0

            If RcdFound45 <> 0 Then
                ScanLoadLetters()
                While (Not (RcdFound45 = 0 OrElse rowCount = maxRows))

                    rowCount = rowCount + 1
                    LoadRowLetters()


                    CreateNewRowLetters()
                    ScanNextLetters()
                End While
            End If
            If rowCount > 0 Then
                RcdFound45 = 1
            End If
            ScanEndLetters()
            ' After the loop rowLetters is a blank row that was never added, so it is pointed back
            ' at the last row of the table.
            If LettersSet.Letters.Count > 0 Then
                rowLetters = LettersSet.Letters(LettersSet.Letters.Count - 1)
            End If
        End Sub


        ''' <summary>
        ''' Same bracketing as LoadChildLetters, but keeps the key-bearing row that FillByLetterID
        ''' created instead of making a new one.
        ''' </summary>
        Private Sub LoadByLetterID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim savedEnforce As Boolean

            savedEnforce = LettersSet.EnforceConstraints


            LettersSet.Letters.BeginLoadData()
            ScanByLetterID(startRow, maxRows)
            LettersSet.Letters.EndLoadData()

            LettersSet.EnforceConstraints = savedEnforce

            If LettersSet.Letters.Count > 0 Then
                rowLetters = LettersSet.Letters(LettersSet.Letters.Count - 1)
            End If
        End Sub


        Private Sub AddRowLetters()
            LettersSet.Letters.AddLettersRow(rowLetters)
        End Sub


        ''' <summary>
        ''' Raised after each INSERT, UPDATE or DELETE but before Update commits, so a handler
        ''' exception there also rolls the whole save back.
        ''' </summary>
        Public Event LettersUpdated As LettersUpdateEventHandler

        Private Sub OnLettersUpdated(ByVal e As LettersEventArgs)
            ' LettersUpdatedEvent is Visual Basic's implicit delegate field for the event; it is
            ' Nothing while no handler is attached.
            If Not (LettersUpdatedEvent Is Nothing) Then
                RaiseEvent LettersUpdated(Me, e)
            End If
        End Sub


        Public Event LettersUpdating As LettersUpdateEventHandler

        Private Sub OnLettersUpdating(ByVal e As LettersEventArgs)
            If Not (LettersUpdatingEvent Is Nothing) Then
                RaiseEvent LettersUpdating(Me, e)
            End If
        End Sub


        ''' <summary>
        ''' Disposes the DataStore created in InitializeMembers; the load and save methods reach it
        ''' from a Finally block or, in Update's invalid-argument branch, directly.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets per-call state. The original values start as placeholder objects until
        ''' ReadRowLetters fills them.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Global.Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound45 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__LetterDescriptionOriginal = New Object
            m__LetterFileLocationOriginal = New Object
            IsModified = 0
            m_WhereString = ""

            If Transaction Is Nothing Then
                ' GetNamedDataSlot returns the slot with that name, creating it if needed; GetData
                ' returns Nothing when nothing was stored there, in which case Transaction stays
                ' Nothing.
                Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Found flag: 1 when the last lookup or scan step hit a row, 0 otherwise.
        ''' </summary>
        Private RcdFound45 As Short
        Private IsModified As Short
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' True while the current row in Update is a deleted row.
        ''' </summary>
        Private _Gxremove As Boolean

        Private dsDefault As Deklarit.Data.DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As Deklarit.Data.ReadWriteConnection

        Private cmLettersSelect1 As Deklarit.Data.ReadWriteCommand

        Private LettersSelect1 As System.Data.IDataReader
        ''' <summary>
        ''' The scan command and reader shared by ScanStartLetters or ScanByLetterID,
        ''' ScanNextLetters, ScanLoadLetters and ScanEndLetters.
        ''' </summary>
        Private cmLettersSelect4 As Deklarit.Data.ReadWriteCommand

        Private LettersSelect4 As System.Data.IDataReader


        ''' <summary>
        ''' The statement kind of the row being processed, reported to LettersUpdating; sMode45
        ''' holds a saved copy while it is changed temporarily.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
        Private sMode45 As System.Data.StatementType

        ''' <summary>
        ''' Values loaded from the database before editing, compared by
        ''' CheckOptimisticConcurrencyLetters.
        ''' </summary>
        Private m__LetterDescriptionOriginal As Object

        Private m__LetterFileLocationOriginal As Object

    End Class

#End Region

End Namespace
