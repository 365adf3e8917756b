' Loads rows of the Notes table of a SQL Server Compact database into a typed NotesDataSet and
' writes the dataset's pending changes back, working through a Deklarit DataStore. Every public
' Fill, FillPage and GetRecordCount method follows the same sequence. InitializeMembers builds
' fresh state and a DataStore, and a ReadWriteConnection is taken for the current transaction. A
' private Scan method then opens a reader ordered by NoteGUID, LoadDataNotes copies rows through
' the shared rowNotes field into the table, and Cleanup disposes the DataStore in a Finally block.
' Update walks the Notes rows inside one connection transaction, choosing insert, update or delete
' by row state and raising NotesUpdating before and NotesUpdated after each statement. Commands,
' readers, the current row and the found flag all live in instance fields, so calls on one
' instance must not overlap.
Option Strict On

Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Deklarit
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

    ''' <summary>
    ''' Through IDataAdapter, the untyped Fill(DataSet), Update and FillSchema are reachable. The
    ''' filtered, paged and counting methods come through INotesDataAdapter.
    ''' </summary>
    Public Class NotesDataAdapter
        Implements System.Data.IDataAdapter
        Implements INotesDataAdapter
        ''' <summary>
        ''' Target dataset for the current call. InitializeMembers replaces it with a new empty
        ''' NotesDataSet, so each method must assign the caller's dataset after calling
        ''' InitializeMembers, never before.
        ''' </summary>
        Private NotesSet As NotesDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection on every call. InitializeMembers never clears it, so
        ''' once it is set, here or from the thread slot in Initialize, all later calls on this
        ''' instance use it.
        ''' </summary>
        Private daCurrentTransaction As System.Data.IDbTransaction

        ''' <summary>
        ''' Row being worked on. Fill methods first use a detached NewNotesRow to hold filter
        ''' values, which the Scan methods read as parameters; the scan then overwrites that same
        ''' row with the first record read. During Update it holds the row being written.
        ''' </summary>
        Private rowNotes As NotesDataSet.NotesRow
        ''' <summary>
        ''' Created lazily by GetFillParameters and handed to callers by reference. A Value set on
        ''' its single NoteGUID parameter makes Fill(NotesDataSet) load just that note.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter
        ''' <summary>
        ''' Column list shared by every Scan query. Its order is the ordinal contract for
        ''' ScanLoadNotes, which reads NoteGUID at 0 through UserID at 9, so a column added or moved
        ''' here must be changed there too.
        ''' </summary>
        Private ReadOnly m_SelectString50 As String = "TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID]"

        ''' <summary>
        ''' Resets per-call state and builds a new DataStore on every call. Cleanup disposes that
        ''' DataStore, so each public entry point pairs one InitializeMembers with one Cleanup.
        ''' </summary>
        Private Sub InitializeMembers()
            NotesSet = New NotesDataSet
            Initialize()
            ' The DataStore gets the transaction slot name along with the connection string;
            ' Initialize reads a transaction from that same slot.
            dsDefault = New Deklarit.Data.DataStore(New SqlCeHandler(), _
                                              Configuration.ConnectionString, _
                                              DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Setting this before a Fill or Update makes the connection use that transaction. Left as
        ''' Nothing, it is filled by Initialize from the thread's named data slot.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements INotesDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get

            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Passthrough, and the setter discards its value; the adapter addresses columns
        ''' by name in its own code and never consults table mappings.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore, and the setter discards its value; rows always go into the existing
        ''' Notes table of the typed dataset.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty collection on every call, so mappings added to it are lost and have
        ''' no effect.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Adds no schema and ignores schemaType. It only returns the tables the dataset already
        ''' has, in their order, copied into an array sized Tables.Count; a dataset with no tables
        ''' gives an empty array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim dtReturn(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dtReturn, 0)

            Return dtReturn
        End Function

        ''' <summary>
        ''' Takes the key from the reader's NoteGUID column, which must hold a Guid or the cast
        ''' throws. It delegates to Fill(dataSet, Guid), so a missing note raises
        ''' NotesNotFoundException.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("NoteGUID"), Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, but reads NoteGUID from a DataRow, for example a row
        ''' of another NotesDataSet whose note should be reloaded.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal dataRecord As DataRow) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("NoteGUID"), Guid))
        End Function

        ''' <summary>
        ''' Loads the one note with this key. FillByNoteGUID returns False when nothing matches, but
        ''' this method throws NotesNotFoundException, using the 'inex' resource message formatted
        ''' with the localized Notes table name. Returns 0, not a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal noteGUID As Guid) As Integer Implements INotesDataAdapter.Fill
            If Not FillByNoteGUID(dataSet, noteGUID) Then
                Throw New NotesNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Notes")))
            End If

            Return 0
        End Function

        ' Fill a NotesDataSet with values from the data source
        Public Overridable Function Fill(ByVal dataSet As NotesDataSet) As Integer Implements INotesDataAdapter.Fill
            ' When a caller has set the NoteGUID parameter obtained from GetFillParameters, only
            ' that note is loaded. New Guid parses the value's string form, so a Guid or a GUID
            ' string both work, and any other text throws FormatException.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Dim noteGUID As System.Guid = New Guid(fillDataParameters(0).Value.ToString)
                ' Loading by key raises NotesNotFoundException when the note is absent, whereas
                ' the load-all branch just adds no rows.
                Fill(dataSet, noteGUID)
            Else
                Try
                    Me.InitializeMembers()
                    ' The connection uses daCurrentTransaction, which Initialize may have just
                    ' taken from the thread slot.
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    NotesSet = dataSet
                    ' Start row 0 with maxRows -1 loads every note. LoadDataNotes stops only when
                    ' its count equals maxRows, and that count starts at 0 and only grows, so -1
                    ' is never reached.
                    LoadChildNotes(0, -1)
                    ' Rows arrive via AddNotesRow in the Added state, and AcceptChanges marks them
                    ' Unchanged so a later Update does not insert them again. It applies to the
                    ' whole dataset, so edits pending in it before the Fill are accepted too and
                    ' will not be written.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Returns whether a note with this key exists, loading it into dataSet if so.
        ''' InitializeMembers runs before NotesSet is pointed at the caller's dataset because it
        ''' replaces NotesSet with a new one.
        ''' </summary>
        Public Overridable Function FillByNoteGUID(ByVal dataSet As NotesDataSet, ByVal noteGUID As Guid) As Boolean Implements INotesDataAdapter.FillByNoteGUID
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                ' The detached row only carries the key to ScanByNoteGUID. It is added to the
                ' table only if the scan finds a match.
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.NoteGUID = noteGUID
                LoadByNoteGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' LoadDataNotes leaves RcdFound50 at 1 when at least one row was added and at 0 when
            ' the reader had none. That flag is still valid after Cleanup and serves as the result
            ' here.
            If RcdFound50 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Loads every note whose SendToUserID matches, in NoteGUID order. When nothing matches,
        ''' the table is unchanged and the method still returns 0.
        ''' </summary>
        Public Overridable Function FillBySendToUserID(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Integer) As Integer Implements INotesDataAdapter.FillBySendToUserID
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                LoadBySendToUserID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Same filter as FillBySendToUserID, but paged: startRow matching rows are skipped on the
        ''' reader and at most maxRows are added. For example, startRow 20 and maxRows 10 with 25
        ''' matches adds matches 21 to 25. A maxRows of 0 adds none, and a negative one adds all
        ''' that remain.
        ''' </summary>
        Public Overridable Function FillPageBySendToUserID(ByVal dataSet As NotesDataSet, _
                                                           ByVal sendToUserID As Integer, _
                                                           ByVal startRow As Integer, _
                                                           ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserID
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                LoadBySendToUserID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts the rows FillBySendToUserID would load. Together with FillPageBySendToUserID this
        ''' gives the page count: 25 matches at 10 per page is 3 pages.
        ''' </summary>
        Public Overridable Function GetRecordCountBySendToUserID(ByVal sendToUserID As Integer) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountBySendToUserID(sendToUserID)
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Holds the last count read; each GetInternal method sets and returns it, and Initialize
        ''' resets it to 0.
        ''' </summary>
        Private recordCount As Integer
        Private Function GetInternalRecordCountBySendToUserID(ByVal sendToUserID As Integer) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' COUNT(*) yields a single row. The ? placeholder is positional, so the one parameter
            ' at index 0 binds to it.
            cmNotesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Notes] WHERE [SendToUserID] = ? ", False)
            ' Parameters are added only when the command has none, so a command that already
            ' carries its list is not given a second set. SetParameter then writes the value by
            ' index.
            If cmNotesSelect1.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If
            cmNotesSelect1.SetParameter(0, sendToUserID)

            NotesSelect1 = cmNotesSelect1.FetchData()
            ' A DBNull count is read as 0, and the reader is closed before the count is returned.
            If NotesSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NotesSelect1.GetInt32(0)
            End If
            NotesSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Both filter values are set on the detached row because
        ''' ScanBySendToUserIDUserAcknowledged reads its parameters from rowNotes, not from
        ''' arguments.
        ''' </summary>
        Public Overridable Function FillBySendToUserIDUserAcknowledged(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean) As Integer Implements INotesDataAdapter.FillBySendToUserIDUserAcknowledged
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                rowNotes.UserAcknowledged = userAcknowledged
                LoadBySendToUserIDUserAcknowledged(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Paged form of FillBySendToUserIDUserAcknowledged; startRow and maxRows behave as in
        ''' FillPageBySendToUserID.
        ''' </summary>
        Public Overridable Function FillPageBySendToUserIDUserAcknowledged(ByVal dataSet As NotesDataSet, _
                                                                           ByVal sendToUserID As Integer, _
                                                                           ByVal userAcknowledged As Boolean, _
                                                                           ByVal startRow As Integer, _
                                                                           ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserIDUserAcknowledged
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                rowNotes.UserAcknowledged = userAcknowledged
                LoadBySendToUserIDUserAcknowledged(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts the rows matched by FillBySendToUserIDUserAcknowledged, for paging with the
        ''' matching FillPage method.
        ''' </summary>
        Public Overridable Function GetRecordCountBySendToUserIDUserAcknowledged(ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserIDUserAcknowledged
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountBySendToUserIDUserAcknowledged(sendToUserID, userAcknowledged)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountBySendToUserIDUserAcknowledged(ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' The placeholders appear as UserAcknowledged then SendToUserID, the reverse of the
            ' method's arguments, so parameters are added and set in that order. Keeping the SQL
            ' text, the Add calls and the SetParameter indexes aligned is what makes the
            ' positional binding correct.
            cmNotesSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Notes] WHERE [UserAcknowledged] = ? and [SendToUserID] = ? ", False)
            If cmNotesSelect2.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmNotesSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If
            cmNotesSelect2.SetParameter(0, userAcknowledged)
            cmNotesSelect2.SetParameter(1, sendToUserID)

            NotesSelect2 = cmNotesSelect2.FetchData()
            If NotesSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NotesSelect2.GetInt32(0)
            End If
            NotesSelect2.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Adds SendAsPopup as a third filter; all three values go onto rowNotes for the scan to
        ''' read.
        ''' </summary>
        Public Overridable Function FillBySendToUserIDUserAcknowledgedSendAsPopup(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As Integer Implements INotesDataAdapter.FillBySendToUserIDUserAcknowledgedSendAsPopup
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                rowNotes.UserAcknowledged = userAcknowledged
                rowNotes.SendAsPopup = sendAsPopup
                LoadBySendToUserIDUserAcknowledgedSendAsPopup(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Paged form of the three-filter fill; startRow and maxRows behave as in
        ''' FillPageBySendToUserID.
        ''' </summary>
        Public Overridable Function FillPageBySendToUserIDUserAcknowledgedSendAsPopup(ByVal dataSet As NotesDataSet, _
                                                                                      ByVal sendToUserID As Integer, _
                                                                                      ByVal userAcknowledged As Boolean, _
                                                                                      ByVal sendAsPopup As Boolean, _
                                                                                      ByVal startRow As Integer, _
                                                                                      ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserIDUserAcknowledgedSendAsPopup
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                rowNotes.UserAcknowledged = userAcknowledged
                rowNotes.SendAsPopup = sendAsPopup
                LoadBySendToUserIDUserAcknowledgedSendAsPopup(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts the rows matched by the three-filter fill.
        ''' </summary>
        Public Overridable Function GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(sendToUserID, userAcknowledged, sendAsPopup)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' Three positional placeholders in the order SendAsPopup, UserAcknowledged,
            ' SendToUserID. Indexes 0 to 2 below follow that order, not the argument order.
            cmNotesSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Notes] WHERE [SendAsPopup] = ? and [UserAcknowledged] = ? and [SendToUserID] = ? ", False)
            If cmNotesSelect3.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("SendAsPopup", SqlDbType.Bit))
                cmNotesSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmNotesSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If
            cmNotesSelect3.SetParameter(0, sendAsPopup)
            cmNotesSelect3.SetParameter(1, userAcknowledged)
            cmNotesSelect3.SetParameter(2, sendToUserID)

            NotesSelect3 = cmNotesSelect3.FetchData()
            If NotesSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NotesSelect3.GetInt32(0)
            End If
            NotesSelect3.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Adds NoteDate as a fourth filter on top of the three-filter fill.
        ''' </summary>
        Public Overridable Function FillBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean, ByVal noteDate As DateTime) As Integer Implements INotesDataAdapter.FillBySendToUserIDUserAcknowledgedSendAsPopupNoteDate
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                rowNotes.UserAcknowledged = userAcknowledged
                rowNotes.SendAsPopup = sendAsPopup
                ' The filter date goes through DateTimeUtil.ResetTime. ReadRowNotes passes
                ' NoteDate through the similarly named ResetTimeObject before Update writes it.
                rowNotes.NoteDate = Utils.DateTimeUtil.ResetTime(noteDate)
                LoadBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Paged form of the four-filter fill; the date is prepared with ResetTime as in the
        ''' unpaged method.
        ''' </summary>
        Public Overridable Function FillPageBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal dataSet As NotesDataSet, _
                                                                                               ByVal sendToUserID As Integer, _
                                                                                               ByVal userAcknowledged As Boolean, _
                                                                                               ByVal sendAsPopup As Boolean, _
                                                                                               ByVal noteDate As DateTime, _
                                                                                               ByVal startRow As Integer, _
                                                                                               ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserIDUserAcknowledgedSendAsPopupNoteDate
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.SendToUserID = sendToUserID
                rowNotes.UserAcknowledged = userAcknowledged
                rowNotes.SendAsPopup = sendAsPopup
                rowNotes.NoteDate = Utils.DateTimeUtil.ResetTime(noteDate)
                LoadBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts notes matching all four values; see the placeholder order in the internal query.
        ''' </summary>
        Public Overridable Function GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean, ByVal noteDate As DateTime) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(sendToUserID, userAcknowledged, sendAsPopup, noteDate)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal sendToUserID As Integer, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean, ByVal noteDate As DateTime) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' Four placeholders in the order SendAsPopup, UserAcknowledged, NoteDate,
            ' SendToUserID. NoteDate is bound with SetParameterDate rather than SetParameter, as
            ' in the matching scan.
            cmNotesSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Notes] WHERE [SendAsPopup] = ? and [UserAcknowledged] = ? and [NoteDate] = ? and [SendToUserID] = ? ", False)
            If cmNotesSelect4.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("SendAsPopup", SqlDbType.Bit))
                cmNotesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmNotesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("NoteDate", SqlDbType.DateTime))
                cmNotesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If
            cmNotesSelect4.SetParameter(0, sendAsPopup)
            cmNotesSelect4.SetParameter(1, userAcknowledged)
            cmNotesSelect4.SetParameterDate(2, noteDate)
            cmNotesSelect4.SetParameter(3, sendToUserID)

            NotesSelect4 = cmNotesSelect4.FetchData()
            If NotesSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NotesSelect4.GetInt32(0)
            End If
            NotesSelect4.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Loads every note whose UserID matches, in NoteGUID order.
        ''' </summary>
        Public Overridable Function FillByUserID(ByVal dataSet As NotesDataSet, ByVal userID As Integer) As Integer Implements INotesDataAdapter.FillByUserID
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.UserID = userID
                LoadByUserID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Paged form of FillByUserID; startRow and maxRows behave as in FillPageBySendToUserID.
        ''' </summary>
        Public Overridable Function FillPageByUserID(ByVal dataSet As NotesDataSet, _
                                                     ByVal userID As Integer, _
                                                     ByVal startRow As Integer, _
                                                     ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageByUserID
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                rowNotes = NotesSet.Notes.NewNotesRow
                rowNotes.UserID = userID
                LoadByUserID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts the rows FillByUserID would load.
        ''' </summary>
        Public Overridable Function GetRecordCountByUserID(ByVal userID As Integer) As Integer Implements INotesDataAdapter.GetRecordCountByUserID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountByUserID(userID)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountByUserID(ByVal userID As Integer) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmNotesSelect5 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Notes] WHERE [UserID] = ? ", False)
            If cmNotesSelect5.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
            End If
            cmNotesSelect5.SetParameter(0, userID)

            NotesSelect5 = cmNotesSelect5.FetchData()
            If NotesSelect5.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NotesSelect5.GetInt32(0)
            End If
            NotesSelect5.Close()
            Return recordCount
        End Function

        ' Fill a NotesDataSet with values from the data source
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, INotesDataAdapter.Fill
            ' A NotesDataSet is filled in place. Any other DataSet gets a temporary NotesDataSet,
            ' filled by Fill(NotesDataSet) including its GetFillParameters key filter, and then
            ' merged in; Merge adds a Notes table to the target if it has none.
            NotesSet = TryCast(dataSet, NotesDataSet)

            If Not NotesSet Is Nothing Then
                Return Fill(NotesSet)
            Else
                NotesSet = New NotesDataSet
                Fill(NotesSet)
                dataSet.Merge(NotesSet)

                ' Both branches return 0, not a row count.
                Return 0
            End If
        End Function

        ' Fill a NotesDataSet with values from the data source
        Public Overridable Function FillPage(ByVal dataSet As NotesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPage
            ' Pages over all notes in NoteGUID order. Unlike Fill(NotesDataSet), it ignores any
            ' key set through GetFillParameters.
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NotesSet = dataSet
                LoadChildNotes(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts every note, the same set FillPage pages over.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements INotesDataAdapter.GetRecordCount
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' There is no WHERE clause, so this query needs no parameter setup.
            cmNotesSelect6 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Notes] ", False)
            NotesSelect6 = cmNotesSelect6.FetchData()
            If NotesSelect6.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NotesSelect6.GetInt32(0)
            End If
            NotesSelect6.Close()
            Return recordCount
        End Function

        ' Get the Fill parameters
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements INotesDataAdapter.GetFillParameters
            ' Built once and afterwards returned as the same array, so a Value the caller writes
            ' into element 0 persists until Fill reads it. The parameter is named NoteGUID and
            ' typed UniqueIdentifier.
            If fillDataParameters Is Nothing Then
                Dim parameterNoteGUID As SqlCeParameter
                parameterNoteGUID = New SqlCeParameter("NoteGUID", SqlDbType.UniqueIdentifier)

                fillDataParameters = New SqlCeParameter() {parameterNoteGUID}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Every changed row is written inside one connection transaction, in table order. The
        ''' first exception rolls back every row written so far and is rethrown. Unchanged rows are
        ''' skipped. A dataset of Nothing, or a DataSet that is not a NotesDataSet, raises
        ''' ArgumentException.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, INotesDataAdapter.Update
            ' InitializeMembers runs first and replaces NotesSet; the TryCast below then points
            ' NotesSet at the caller's dataset.
            InitializeMembers()

            NotesSet = TryCast(dataSet, NotesDataSet)
            ' The connection is obtained before the type check, which is why the Else branch calls
            ' Cleanup before throwing.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not NotesSet Is Nothing Then
                Try
                    connDefault.BeginTransaction()
                    For Each rowNotes In NotesSet.Notes
                        Me.rowNotes = rowNotes
                        ' don't do anything if the row hasn't been changed
                        If Helpers.IsRowChanged(rowNotes) Then
                            ' ReadRowNotes must run before the branch. It sets Gx_mode and
                            ' _Gxremove, trims date values, and for a deleted row points rowNotes
                            ' at the row CloneOriginalDataRow returns, which Delete then reads
                            ' NoteGUID from.
                            ReadRowNotes()
                            ' Added rows are inserted, deleted ones deleted, and any other changed
                            ' row is updated. The Added check comes first; _Gxremove is true only
                            ' for Deleted rows.
                            If rowNotes.RowState = DataRowState.Added Then
                                InsertNotes()
                            ElseIf _Gxremove Then
                                [Delete]()
                            Else
                                UpdateNotes()
                            End If
                        End If
                    Next
                    ' Commit comes before AcceptChanges, so the dataset is marked clean only once
                    ' the database has the changes. On failure the rows keep their states, and
                    ' Update can be called again with the same data.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' Rollback undoes every statement of this call, but date values already
                    ' trimmed in the rows by ReadRowNotes stay as changed.
                    connDefault.Rollback()
                    Throw ex

                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0

        End Function


        ''' <summary>
        ''' Adds the current rowNotes to the table. An added row belongs to the table from then on,
        ''' so LoadDataNotes creates a new row before the next read writes into rowNotes.
        ''' </summary>
        Private Sub LoadRowNotes()
            AddRowNotes()

        End Sub

        ''' <summary>
        ''' Prepares rowNotes for one write: it sets Gx_mode from RowState, normalises the three
        ''' date columns, records each column's original value and flags deletions.
        ''' </summary>
        Private Sub ReadRowNotes()
            Gx_mode = Utils.Mode.FromRowState(rowNotes.RowState)
            ' ADO.NET does not allow reading or writing the current values of a deleted row, so
            ' the date trimming is skipped for it.
            If rowNotes.RowState <> DataRowState.Deleted Then
                rowNotes("NoteCreated") = Utils.DateTimeUtil.ResetMillisecondsObject(rowNotes("NoteCreated"))
                rowNotes("NoteDate") = Utils.DateTimeUtil.ResetTimeObject(rowNotes("NoteDate"))
                rowNotes("UserAcknowledgedTime") = Utils.DateTimeUtil.ResetMillisecondsObject(rowNotes("UserAcknowledgedTime"))
            End If
            ' An Added row has no Original version, and ADO.NET refuses to read one, so its
            ' current values are recorded instead.
            If rowNotes.RowState <> DataRowState.Added Then
                m__NoteCreatedOriginal = rowNotes("NoteCreated", DataRowVersion.Original)
                m__IsPublicOriginal = rowNotes("IsPublic", DataRowVersion.Original)
                m__SendAsPopupOriginal = rowNotes("SendAsPopup", DataRowVersion.Original)
                m__UserAcknowledgedOriginal = rowNotes("UserAcknowledged", DataRowVersion.Original)
                m__NoteTextOriginal = rowNotes("NoteText", DataRowVersion.Original)
                m__NoteDateOriginal = rowNotes("NoteDate", DataRowVersion.Original)
                m__SendToUserIDOriginal = rowNotes("SendToUserID", DataRowVersion.Original)
                m__UserAcknowledgedTimeOriginal = rowNotes("UserAcknowledgedTime", DataRowVersion.Original)
                m__UserIDOriginal = rowNotes("UserID", DataRowVersion.Original)
            Else
                m__NoteCreatedOriginal = rowNotes("NoteCreated")
                m__IsPublicOriginal = rowNotes("IsPublic")
                m__SendAsPopupOriginal = rowNotes("SendAsPopup")
                m__UserAcknowledgedOriginal = rowNotes("UserAcknowledged")
                m__NoteTextOriginal = rowNotes("NoteText")
                m__NoteDateOriginal = rowNotes("NoteDate")
                m__SendToUserIDOriginal = rowNotes("SendToUserID")
                m__UserAcknowledgedTimeOriginal = rowNotes("UserAcknowledgedTime")
                m__UserIDOriginal = rowNotes("UserID")
            End If
            _Gxremove = rowNotes.RowState = DataRowState.Deleted
            If _Gxremove Then
                ' From here on, rowNotes refers to the row returned by
                ' Utils.DataSetUtil.CloneOriginalDataRow, cast to NotesRow. Delete binds NoteGUID
                ' from it and passes it to both events.
                rowNotes = CType(Utils.DataSetUtil.CloneOriginalDataRow(rowNotes), NotesDataSet.NotesRow)
            End If

        End Sub

        ''' <summary>
        ''' Rejects Guid.Empty as a key before any insert or update statement is built, throwing
        ''' EmptyNotAllowedException with the 'notnullempty' message naming Note GUID. Delete does
        ''' not call it.
        ''' </summary>
        Private Sub CheckExtendedTableNotes()
            Dim test As Guid
            test = Guid.Empty
            If (test.Equals(rowNotes.NoteGUID)) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Note GUID"))
            End If

        End Sub

        ''' <summary>
        ''' Called only after a foreign-key error, and it never returns normally. If the row's
        ''' UserID has no Users row, it throws UsersForeignKeyNotFoundException; otherwise it throws
        ''' the generic ForeignKeyNotFoundException. Either one unwinds out of Update, which then
        ''' rolls back.
        ''' </summary>
        Private Sub CheckIntegrityErrorsNotes()
            Dim cmLocal As ReadWriteCommand
            Dim daLocal As IDataReader
            cmLocal = connDefault.GetNewCommand("SELECT [UserID] FROM [Users] WHERE [UserID] = ? ", False)
            If cmLocal.IDbCommand.Parameters.Count = 0 Then
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
            End If
            cmLocal.SetParameter(0, rowNotes("UserID"))
            daLocal = cmLocal.FetchData()
            ' HasMoreRows, read right after FetchData, is the test for whether the user exists.
            If (Not cmLocal.HasMoreRows) Then
                daLocal.Close()
                Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
            End If
            daLocal.Close()

            ' Ambiguous error, default to Check Integrity errors on Users table. 
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        Private Sub GetByPrimaryKey()

            Dim cmNotesSelectByNoteGUID1 As ReadWriteCommand
            Dim daNotesTM As IDataReader
            cmNotesSelectByNoteGUID1 = connDefault.GetNewCommand("SELECT [NoteGUID], [NoteCreated], [IsPublic], [SendAsPopup], [UserAcknowledged], [NoteText], [NoteDate], [SendToUserID], [UserAcknowledgedTime], [UserID] FROM [Notes] WHERE [NoteGUID] = ? ", False)
            If cmNotesSelectByNoteGUID1.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelectByNoteGUID1.IDbCommand.Parameters.Add(New SqlCeParameter("NoteGUID", SqlDbType.UniqueIdentifier))
            End If
            cmNotesSelectByNoteGUID1.SetParameterGuid(0, rowNotes("NoteGUID"))
            daNotesTM = cmNotesSelectByNoteGUID1.FetchData()
            If cmNotesSelectByNoteGUID1.HasMoreRows Then
                RcdFound50 = 1
                rowNotes("NoteGUID") = dsDefault.Db.GetGuidNE(daNotesTM, 0)

                rowNotes("NoteCreated") = dsDefault.Db.GetDateTime(daNotesTM, 1)
                rowNotes("IsPublic") = dsDefault.Db.GetBoolean(daNotesTM, 2)
                rowNotes("SendAsPopup") = dsDefault.Db.GetBoolean(daNotesTM, 3)
                rowNotes("UserAcknowledged") = dsDefault.Db.GetBoolean(daNotesTM, 4)
                rowNotes("NoteText") = dsDefault.Db.GetString(daNotesTM, 5)
                rowNotes("NoteDate") = dsDefault.Db.GetDateTimeNE(daNotesTM, 6)
                rowNotes("SendToUserID") = dsDefault.Db.GetInt32(daNotesTM, 7)
                rowNotes("UserAcknowledgedTime") = dsDefault.Db.GetDateTime(daNotesTM, 8)
                rowNotes("UserID") = dsDefault.Db.GetInt32(daNotesTM, 9)

                sMode50 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode50
            Else
                RcdFound50 = 0

            End If
            daNotesTM.Close()

        End Sub

        ''' <summary>
        ''' The empty-key check and the NotesUpdating event run before the INSERT, so a handler sees
        ''' the row before it is written and can stop the write by throwing. NotesUpdated fires only
        ''' after the statement and its error checks pass.
        ''' </summary>
        Private Sub InsertNotes()
            CheckExtendedTableNotes()
            AfterConfirmNotes()
            Dim cmLocal As ReadWriteCommand
            cmLocal = connDefault.GetNewCommand("INSERT INTO [Notes] ([NoteGUID], [NoteCreated], [IsPublic], [SendAsPopup], [UserAcknowledged], [NoteText], [NoteDate], [SendToUserID], [UserAcknowledgedTime], [UserID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
            If cmLocal.IDbCommand.Parameters.Count = 0 Then
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteGUID", SqlDbType.UniqueIdentifier))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteCreated", SqlDbType.DateTime))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("IsPublic", SqlDbType.Bit))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("SendAsPopup", SqlDbType.Bit))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteText", SqlDbType.NText))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteDate", SqlDbType.DateTime))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledgedTime", SqlDbType.DateTime))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
            End If
            ' Both error kinds are added to ErrorMask before ExecuteStmt. The code then reads the
            ' outcome from DupKey and ForeignKeyError and turns each into its own exception below.
            cmLocal.ErrorMask = cmLocal.ErrorMask Or ErrorMask.ForeignKeyError
            cmLocal.ErrorMask = cmLocal.ErrorMask Or ErrorMask.DuplicateKeyError
            cmLocal.SetParameterGuid(0, rowNotes("NoteGUID"))
            cmLocal.SetParameterDateTimeObject(1, rowNotes("NoteCreated"))
            cmLocal.SetParameter(2, rowNotes("IsPublic"))
            cmLocal.SetParameter(3, rowNotes("SendAsPopup"))
            cmLocal.SetParameter(4, rowNotes("UserAcknowledged"))
            cmLocal.SetParameter(5, rowNotes("NoteText"))
            cmLocal.SetParameterDate(6, rowNotes("NoteDate"))
            cmLocal.SetParameter(7, rowNotes("SendToUserID"))
            cmLocal.SetParameterDateTimeObject(8, rowNotes("UserAcknowledgedTime"))
            cmLocal.SetParameter(9, rowNotes("UserID"))
            cmLocal.ExecuteStmt()
            ' A duplicate NoteGUID becomes NotesDuplicateKeyException with the 'noupdate' message.
            ' This check runs before the foreign-key check.
            If cmLocal.DupKey Then
                Throw New NotesDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            If cmLocal.ForeignKeyError Then
                CheckIntegrityErrorsNotes()
            End If
            OnNotesUpdated(New NotesEventArgs(Me.rowNotes, StatementType.Insert))
            EndLevelNotes()
        End Sub

        ''' <summary>
        ''' Rewrites every non-key column of the row identified by NoteGUID. Only ForeignKeyError is
        ''' masked, since the key column is not in the SET list and so cannot produce a duplicate.
        ''' </summary>
        Private Sub UpdateNotes()
            CheckExtendedTableNotes()
            AfterConfirmNotes()
            Dim cmLocal As ReadWriteCommand
            cmLocal = connDefault.GetNewCommand("UPDATE [Notes] SET [NoteCreated]=?, [IsPublic]=?, [SendAsPopup]=?, [UserAcknowledged]=?, [NoteText]=?, [NoteDate]=?, [SendToUserID]=?, [UserAcknowledgedTime]=?, [UserID]=?  WHERE [NoteGUID] = ?", False)
            If cmLocal.IDbCommand.Parameters.Count = 0 Then
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteCreated", SqlDbType.DateTime))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("IsPublic", SqlDbType.Bit))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("SendAsPopup", SqlDbType.Bit))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteText", SqlDbType.NText))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteDate", SqlDbType.DateTime))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledgedTime", SqlDbType.DateTime))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteGUID", SqlDbType.UniqueIdentifier))
            End If
            cmLocal.ErrorMask = cmLocal.ErrorMask Or ErrorMask.ForeignKeyError
            cmLocal.SetParameterDateTimeObject(0, rowNotes("NoteCreated"))
            cmLocal.SetParameter(1, rowNotes("IsPublic"))
            cmLocal.SetParameter(2, rowNotes("SendAsPopup"))
            cmLocal.SetParameter(3, rowNotes("UserAcknowledged"))
            cmLocal.SetParameter(4, rowNotes("NoteText"))
            cmLocal.SetParameterDate(5, rowNotes("NoteDate"))
            cmLocal.SetParameter(6, rowNotes("SendToUserID"))
            cmLocal.SetParameterDateTimeObject(7, rowNotes("UserAcknowledgedTime"))
            cmLocal.SetParameter(8, rowNotes("UserID"))
            ' NoteGUID is the last placeholder, in the WHERE clause, so it is bound at index 9
            ' after the nine SET values.
            cmLocal.SetParameterGuid(9, rowNotes("NoteGUID"))
            cmLocal.ExecuteStmt()
            If cmLocal.ForeignKeyError Then
                CheckIntegrityErrorsNotes()
            End If
            OnNotesUpdated(New NotesEventArgs(Me.rowNotes, StatementType.Update))
            EndLevelNotes()
        End Sub

        ''' <summary>
        ''' Gx_mode is forced to Delete so that NotesUpdating reports a delete. Only NoteGUID is
        ''' bound, read from the row ReadRowNotes prepared.
        ''' </summary>
        Private Sub [Delete]()
            Gx_mode = StatementType.Delete
            AfterConfirmNotes()
            Dim cmLocal As ReadWriteCommand
            cmLocal = connDefault.GetNewCommand("DELETE FROM [Notes]  WHERE [NoteGUID] = ?", False)
            If cmLocal.IDbCommand.Parameters.Count = 0 Then
                cmLocal.IDbCommand.Parameters.Add(New SqlCeParameter("NoteGUID", SqlDbType.UniqueIdentifier))
            End If
            cmLocal.ErrorMask = cmLocal.ErrorMask Or ErrorMask.ForeignKeyError
            cmLocal.SetParameterGuid(0, rowNotes("NoteGUID"))
            cmLocal.ExecuteStmt()
            OnNotesUpdated(New NotesEventArgs(Me.rowNotes, StatementType.Delete))
            ' NotesUpdated is raised before rowNotes.Delete is called, so handlers receive the row
            ' before it is deleted.
            rowNotes.Delete()
            sMode50 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelNotes()
            Gx_mode = sMode50
        End Sub

        ''' <summary>
        ''' Clears IsModified after each written row; Initialize also starts it at 0.
        ''' </summary>
        Private Sub EndLevelNotes()
            IsModified = 0

        End Sub


        ''' <summary>
        ''' startRow and maxRows are not used in the query; paging happens in LoadDataNotes by
        ''' reading past rows. ORDER BY NoteGUID fixes the order, so the same startRow gives the
        ''' same page across calls while the data is unchanged.
        ''' </summary>
        Private Sub ScanByNoteGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[NoteGUID] = ?"
            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            If cmNotesSelect8.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("NoteGUID", SqlDbType.UniqueIdentifier))
            End If

            ' The filter value is the key FillByNoteGUID set on rowNotes, bound with
            ' SetParameterGuid for the UniqueIdentifier column.
            cmNotesSelect8.SetParameterGuid(0, rowNotes("NoteGUID"))
            NotesSelect8 = cmNotesSelect8.FetchData()
            ' RcdFound50 is cleared so that ScanLoadNotes alone decides, from HasMoreRows, whether
            ' a first row is loaded.
            RcdFound50 = 0
            ScanLoadNotes()

        End Sub

        ''' <summary>
        ''' Same shape as ScanByNoteGUID, filtered on the SendToUserID value set on rowNotes. Every
        ''' scan assigns cmNotesSelect8 and NotesSelect8, the pair that ScanNextNotes, SkipNextNotes
        ''' and ScanEndNotes then use.
        ''' </summary>
        Private Sub ScanBySendToUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[SendToUserID] = ?"
            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            If cmNotesSelect8.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If

            cmNotesSelect8.SetParameter(0, rowNotes("SendToUserID"))
            NotesSelect8 = cmNotesSelect8.FetchData()
            RcdFound50 = 0
            ScanLoadNotes()

        End Sub

        Private Sub ScanBySendToUserIDUserAcknowledged(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Placeholder order is UserAcknowledged then SendToUserID, and the Add and
            ' SetParameter calls follow it.
            m_WhereString = " WHERE TM1.[UserAcknowledged] = ? and TM1.[SendToUserID] = ?"
            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            If cmNotesSelect8.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If

            cmNotesSelect8.SetParameter(0, rowNotes("UserAcknowledged"))
            cmNotesSelect8.SetParameter(1, rowNotes("SendToUserID"))
            NotesSelect8 = cmNotesSelect8.FetchData()
            RcdFound50 = 0
            ScanLoadNotes()

        End Sub

        Private Sub ScanBySendToUserIDUserAcknowledgedSendAsPopup(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Placeholder order is SendAsPopup, UserAcknowledged, SendToUserID, matched by indexes
            ' 0 to 2.
            m_WhereString = " WHERE TM1.[SendAsPopup] = ? and TM1.[UserAcknowledged] = ? and TM1.[SendToUserID] = ?"
            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            If cmNotesSelect8.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("SendAsPopup", SqlDbType.Bit))
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If

            cmNotesSelect8.SetParameter(0, rowNotes("SendAsPopup"))
            cmNotesSelect8.SetParameter(1, rowNotes("UserAcknowledged"))
            cmNotesSelect8.SetParameter(2, rowNotes("SendToUserID"))
            NotesSelect8 = cmNotesSelect8.FetchData()
            RcdFound50 = 0
            ScanLoadNotes()

        End Sub

        Private Sub ScanBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Four placeholders; NoteDate at index 2 is bound with SetParameterDate, the other
            ' three with SetParameter.
            m_WhereString = " WHERE TM1.[SendAsPopup] = ? and TM1.[UserAcknowledged] = ? and TM1.[NoteDate] = ? and TM1.[SendToUserID] = ?"
            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            If cmNotesSelect8.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("SendAsPopup", SqlDbType.Bit))
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("UserAcknowledged", SqlDbType.Bit))
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("NoteDate", SqlDbType.DateTime))
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If

            cmNotesSelect8.SetParameter(0, rowNotes("SendAsPopup"))
            cmNotesSelect8.SetParameter(1, rowNotes("UserAcknowledged"))
            cmNotesSelect8.SetParameterDate(2, rowNotes("NoteDate"))
            cmNotesSelect8.SetParameter(3, rowNotes("SendToUserID"))
            NotesSelect8 = cmNotesSelect8.FetchData()
            RcdFound50 = 0
            ScanLoadNotes()

        End Sub

        Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Single UserID filter read from rowNotes; otherwise the same as the other scans.
            m_WhereString = " WHERE TM1.[UserID] = ?"
            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            If cmNotesSelect8.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
            End If

            cmNotesSelect8.SetParameter(0, rowNotes("UserID"))
            NotesSelect8 = cmNotesSelect8.FetchData()
            RcdFound50 = 0
            ScanLoadNotes()

        End Sub

        ''' <summary>
        ''' Unfiltered variant used by LoadChildNotes. m_WhereString is empty, so the query reads
        ''' every note in NoteGUID order and needs no parameters.
        ''' </summary>
        Private Sub ScanStartNotes(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""

            Dim sSelectString As String
            sSelectString = "SELECT " & m_SelectString50 & "  FROM [Notes] TM1" & m_WhereString & "  ORDER BY TM1.[NoteGUID] "
            cmNotesSelect8 = connDefault.GetNewCommand(sSelectString, False)
            NotesSelect8 = cmNotesSelect8.FetchData()
            RcdFound50 = 0
            ScanLoadNotes()
        End Sub

        ''' <summary>
        ''' Advances the reader, stores the result in HasMoreRows and loads the new current row into
        ''' rowNotes, which LoadDataNotes has just replaced with a fresh row.
        ''' </summary>
        Private Sub ScanNextNotes()
            cmNotesSelect8.HasMoreRows = NotesSelect8.Read
            RcdFound50 = 0
            ScanLoadNotes()
        End Sub

        ''' <summary>
        ''' Advances without copying any values. LoadDataNotes uses it to pass over the first
        ''' startRow rows, which is why it must call ScanLoadNotes once after skipping.
        ''' </summary>
        Private Sub SkipNextNotes()
            cmNotesSelect8.HasMoreRows = NotesSelect8.Read
            RcdFound50 = 0
            If cmNotesSelect8.HasMoreRows Then
                RcdFound50 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies the current reader row into rowNotes by ordinal and sets RcdFound50 to 1. When
        ''' HasMoreRows is false, rowNotes and RcdFound50 are left as they are, which is why callers
        ''' clear RcdFound50 first.
        ''' </summary>
        Private Sub ScanLoadNotes()
            Gx_mode = StatementType.Select
            If cmNotesSelect8.HasMoreRows Then
                RcdFound50 = 1
                rowNotes("NoteGUID") = dsDefault.Db.GetGuidNE(NotesSelect8, 0)
                rowNotes("NoteCreated") = dsDefault.Db.GetDateTime(NotesSelect8, 1)
                rowNotes("IsPublic") = dsDefault.Db.GetBoolean(NotesSelect8, 2)
                rowNotes("SendAsPopup") = dsDefault.Db.GetBoolean(NotesSelect8, 3)
                rowNotes("UserAcknowledged") = dsDefault.Db.GetBoolean(NotesSelect8, 4)
                rowNotes("NoteText") = dsDefault.Db.GetString(NotesSelect8, 5)
                rowNotes("NoteDate") = dsDefault.Db.GetDateTimeNE(NotesSelect8, 6)
                rowNotes("SendToUserID") = dsDefault.Db.GetInt32(NotesSelect8, 7)
                rowNotes("UserAcknowledgedTime") = dsDefault.Db.GetDateTime(NotesSelect8, 8)
                rowNotes("UserID") = dsDefault.Db.GetInt32(NotesSelect8, 9)
            End If
        End Sub

        ''' <summary>
        ''' Closes the scan reader; LoadDataNotes calls this on every path after loading.
        ''' </summary>
        Private Sub ScanEndNotes()
            NotesSelect8.Close()
        End Sub

        ''' <summary>
        ''' Raises NotesUpdating with the current Gx_mode. Delete sets Gx_mode itself before calling
        ''' this, while inserts and updates use the mode ReadRowNotes derived from RowState.
        ''' </summary>
        Private Sub AfterConfirmNotes()
            OnNotesUpdating(New NotesEventArgs(Me.rowNotes, Gx_mode))
        End Sub

        ''' <summary>
        ''' NewNotesRow gives a detached row with the table's schema; it joins the table only
        ''' through AddRowNotes.
        ''' </summary>
        Private Sub CreateNewRowNotes()
            rowNotes = NotesSet.Notes.NewNotesRow
        End Sub

        ''' <summary>
        ''' Unlike the LoadBy methods, this creates its own target row because no filter values are
        ''' needed. EnforceConstraints is saved and restored around BeginLoadData and EndLoadData,
        ''' which suspend notifications, index upkeep and constraints while rows are added, then
        ''' turn them back on.
        ''' </summary>
        Private Sub LoadChildNotes(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowNotes()
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanStartNotes(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50
        End Sub

        ''' <summary>
        ''' Paging loop shared by every fill. With 10 matching rows, startRow 2 and maxRows 3: the
        ''' scan has row 1 loaded, two skips move to row 3, ScanLoadNotes copies row 3, and the
        ''' second loop adds rows 3, 4 and 5, stopping when its count reaches 3.
        ''' </summary>
        Private Sub LoadDataNotes(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' If the reader runs out while skipping, RcdFound50 drops to 0 and nothing is added;
            ' for example, startRow 12 with 10 rows.
            While RcdFound50 <> 0 AndAlso startRow > 0
                SkipNextNotes()
                startRow = startRow - 1
            End While
            Dim rows As Integer = 0
            If RcdFound50 <> 0 Then
                ' Skips do not copy values, so the current row is loaded here. With startRow 0
                ' this reloads the row the scan already loaded.
                ScanLoadNotes()
                While RcdFound50 <> 0 AndAlso rows <> maxRows
                    rows = rows + 1
                    LoadRowNotes()
                    ' Each added row is replaced by a new detached one before the next read, so
                    ' ScanNextNotes writes into a row not yet in the table. The last one, created
                    ' just before the reader runs out, is never added.
                    CreateNewRowNotes()
                    ScanNextNotes()
                End While
            End If
            ' Once the reader is exhausted the loop ends with RcdFound50 at 0, so the flag is set
            ' back to 1 when anything was added, and FillByNoteGUID relies on this. When maxRows
            ' stops the loop first, RcdFound50 is already 1.
            If rows > 0 Then
                RcdFound50 = 1
            End If
            ScanEndNotes()
        End Sub

        ''' <summary>
        ''' Same bracket as LoadChildNotes, but the caller has already created the target row and
        ''' set its key, so there is no CreateNewRowNotes here.
        ''' </summary>
        Private Sub LoadByNoteGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanByNoteGUID(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50

        End Sub

        ''' <summary>
        ''' As LoadByNoteGUID, with the UserID filter already on rowNotes.
        ''' </summary>
        Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanByUserID(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50

        End Sub

        ''' <summary>
        ''' As LoadByNoteGUID, with all four filter values already on rowNotes.
        ''' </summary>
        Private Sub LoadBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50

        End Sub

        ''' <summary>
        ''' As LoadByNoteGUID, with three filter values already on rowNotes.
        ''' </summary>
        Private Sub LoadBySendToUserIDUserAcknowledgedSendAsPopup(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanBySendToUserIDUserAcknowledgedSendAsPopup(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50

        End Sub

        ''' <summary>
        ''' As LoadByNoteGUID, with two filter values already on rowNotes.
        ''' </summary>
        Private Sub LoadBySendToUserIDUserAcknowledged(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanBySendToUserIDUserAcknowledged(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50

        End Sub

        ''' <summary>
        ''' As LoadByNoteGUID, with the SendToUserID filter already on rowNotes.
        ''' </summary>
        Private Sub LoadBySendToUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforced50 As Boolean
            oldEnforced50 = NotesSet.EnforceConstraints
            NotesSet.Notes.BeginLoadData()
            ScanBySendToUserID(startRow, maxRows)
            LoadDataNotes(startRow, maxRows)
            NotesSet.Notes.EndLoadData()
            NotesSet.EnforceConstraints = oldEnforced50

        End Sub

        ''' <summary>
        ''' AddNotesRow puts the row in the Added state; the AcceptChanges in the Fill methods later
        ''' makes it Unchanged.
        ''' </summary>
        Private Sub AddRowNotes()
            NotesSet.Notes.AddNotesRow(rowNotes)
        End Sub

        ''' <summary>
        ''' Carries the row and the statement kind for NotesUpdating and NotesUpdated. Row is
        ''' settable, but the adapter does not read the args back after raising, so replacing the
        ''' row in a handler changes nothing that gets written.
        ''' </summary>
        Public Class NotesEventArgs
            Inherits EventArgs
            Dim m_statementType As StatementType
            Dim m_dataRow As NotesDataSet.NotesRow

            Public Sub New(ByVal row As NotesDataSet.NotesRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As NotesDataSet.NotesRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As NotesDataSet.NotesRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill(dataSet, Guid) when no note has the key. It derives from
        ''' Deklarit.DataNotFoundException, so a catch of either type handles it.
        ''' </summary>
        <Serializable()> _
        Public Class NotesNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)

            End Sub

            ' Allows an object to be initialized with serialized data. Do not make this function public or it can be used by a malicious 
            ' code to create your object 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' When using inheritance always make sure you call the base classes method otherwise you might lose some data on serialization. 
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsNotes when the row's UserID has no Users row.
        ''' </summary>
        <Serializable()> _
        Public Class UsersForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)

            End Sub

            ' Allows an object to be initialized with serialized data. Do not make this function public or it can be used by a malicious 
            ' code to create your object 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' When using inheritance always make sure you call the base classes method otherwise you might lose some data on serialization. 
                MyBase.New(info, context)

            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsNotes when the user exists. Within NotesAdapter code this
        ''' name hides the Deklarit base type.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)

            End Sub

            ' Allows an object to be initialized with serialized data. Do not make this function public or it can be used by a malicious 
            ' code to create your object 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' When using inheritance always make sure you call the base classes method otherwise you might lose some data on serialization. 
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by InsertNotes when the command reports a duplicate NoteGUID.
        ''' </summary>
        <Serializable()> _
        Public Class NotesDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)

            End Sub

            ' Allows an object to be initialized with serialized data. Do not make this function public or it can be used by a malicious 
            ' code to create your object 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                ' When using inheritance always make sure you call the base classes method otherwise you might lose some data on serialization. 
                MyBase.New(info, context)

            End Sub
        End Class

        ''' <summary>
        ''' Signature shared by both events; the sender is the adapter instance.
        ''' </summary>
        Public Delegate Sub NotesUpdateEventHandler(ByVal sender As Object, ByVal e As NotesEventArgs)

        ' Preparing to manage events in Data class handle error. Define Event here. 
        Public Event NotesUpdated As NotesUpdateEventHandler
        ''' <summary>
        ''' NotesUpdatedEvent is the backing field VB generates for the NotesUpdated event; it is
        ''' Nothing while no handler is attached.
        ''' </summary>
        Private Sub OnNotesUpdated(ByVal e As NotesEventArgs)
            If Not NotesUpdatedEvent Is Nothing Then
                RaiseEvent NotesUpdated(Me, e)
            End If
        End Sub
        ''' <summary>
        ''' Raised through AfterConfirmNotes before each INSERT, UPDATE or DELETE. An exception from
        ''' a handler stops the write and, inside Update, leads to the rollback.
        ''' </summary>
        Public Event NotesUpdating As NotesUpdateEventHandler
        Private Sub OnNotesUpdating(ByVal e As NotesEventArgs)
            If Not NotesUpdatingEvent Is Nothing Then
                RaiseEvent NotesUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Every public method calls this in a Finally block, or in Update's Else branch before
        ''' throwing. The next call's InitializeMembers then makes a new DataStore.
        ''' </summary>
        Protected Sub Cleanup()
            ' Dispose of the ReadWriteConnection received by the DataAdapter 
            ' when there is not a live transaction going on.  
            dsDefault.Dispose()

        End Sub

        ''' <summary>
        ''' Resets every per-call field so values from a previous call on the same instance do not
        ''' carry into this one.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table names used in messages, such as the not-found text, come from the 'Tables'
            ' resources of the assembly this code is in.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound50 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__NoteCreatedOriginal = New Object
            m__IsPublicOriginal = New Object
            m__SendAsPopupOriginal = New Object
            m__UserAcknowledgedOriginal = New Object
            m__NoteTextOriginal = New Object
            m__NoteDateOriginal = New Object
            m__SendToUserIDOriginal = New Object
            m__UserAcknowledgedTimeOriginal = New Object
            m__UserIDOriginal = New Object
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                ' The value is stored through the property, so later calls skip this lookup and
                ' keep that transaction even if the slot changes. If the slot is empty,
                ' Transaction stays Nothing.
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Recreated by every InitializeMembers and disposed by Cleanup.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

        ' Declarations
        Dim connDefault As Deklarit.Data.ReadWriteConnection
        ''' <summary>
        ''' Each count query has its own command and reader pair, numbered 1 to 6 in the order of
        ''' the count methods; pair 8 is the single scan pair shared by all fills.
        ''' </summary>
        Dim cmNotesSelect1 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect1 As System.Data.IDataReader
        Dim cmNotesSelect2 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect2 As System.Data.IDataReader
        Dim cmNotesSelect3 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect3 As System.Data.IDataReader
        Dim cmNotesSelect4 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect4 As System.Data.IDataReader
        Dim cmNotesSelect5 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect5 As System.Data.IDataReader
        Dim cmNotesSelect6 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect6 As System.Data.IDataReader
        Dim cmNotesSelect8 As Deklarit.Data.ReadWriteCommand
        Dim NotesSelect8 As System.Data.IDataReader
        ''' <summary>
        ''' Statement kind of the current step. It is Select during scans, otherwise derived from
        ''' RowState by ReadRowNotes or set to Delete, and it is reported to NotesUpdating.
        ''' </summary>
        Dim Gx_mode As System.Data.StatementType
        Dim sMode50 As System.Data.StatementType
        ''' <summary>
        ''' 1 when a current row is loaded or rows were added, 0 otherwise; FillByNoteGUID returns
        ''' it as its found result.
        ''' </summary>
        Dim RcdFound50 As Short
        Dim IsModified As Short
        Dim scmdbuf As String

        Dim m_WhereString As String
        ''' <summary>
        ''' True while the row being written was Deleted; ReadRowNotes sets it and Update checks it
        ''' to choose Delete.
        ''' </summary>
        Dim _Gxremove As Boolean
        ''' <summary>
        ''' ReadRowNotes sets these to each column's original value, or to the current value for
        ''' Added rows; Initialize resets them to new objects.
        ''' </summary>
        Dim m__NoteCreatedOriginal As Object
        Dim m__IsPublicOriginal As Object
        Dim m__SendAsPopupOriginal As Object
        Dim m__UserAcknowledgedOriginal As Object
        Dim m__NoteTextOriginal As Object
        Dim m__NoteDateOriginal As Object
        Dim m__SendToUserIDOriginal As Object
        Dim m__UserAcknowledgedTimeOriginal As Object
        Dim m__UserIDOriginal As Object

    End Class

End Namespace
