' Reads and writes rows of the Notes table between a typed NotesDataSet and SQL Server through the
' Deklarit data layer. Each method that opens a connection calls InitializeMembers first, which
' builds a fresh DataStore, and Cleanup last, which disposes it, so a store lives for one call.
' Fill methods put filter values on a detached rowNotes, a Scan method turns them into parameters
' of a generated SELECT, and LoadDataNotes copies each result record into rowNotes and adds it to
' the set. Update walks the table inside one connection transaction and sends each changed row to
' InsertNotes, UpdateNotes or Delete, raising NotesUpdating before and NotesUpdated after each
' statement.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources

Imports vellaLix.Configuration
Imports Deklarit.Utils.DateTimeUtil
Imports Deklarit.Utils.StringUtil

Imports Deklarit.Data
Imports Deklarit.Data.Helpers
Imports vellaLix.MPBF.SQL
Imports Deklarit.Utils
Imports Deklarit.Transactions


Namespace MPBF.SQL
  Partial Public Class NotesDataAdapter
    Implements IDataAdapter
    Implements INotesDataAdapter

    ''' <summary>
    ''' The set being filled or updated; each Fill or Update replaces it with the caller's set
    ''' before any rows are touched.
    ''' </summary>
    Private NotesSet As NotesDataSet
    ''' <summary>
    ''' Passed to every GetReadWriteConnection call; set through the Transaction property or picked
    ''' up from the thread's named data slot in Initialize.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Cursor row shared by all helpers: it holds the filter values before a scan, each record read
    ''' during a scan, and the row being written during Update.
    ''' </summary>
    Private rowNotes As NotesDataSet.NotesRow
    ''' <summary>
    ''' Created on first GetFillParameters call and kept; when its single parameter has a Value,
    ''' Fill(NotesDataSet) loads only that note.
    ''' </summary>
    Private fillDataParameters As DbParameter()
#Region " Standard Fragments "
    ''' <summary>
    ''' Column order here fixes the ordinals 0 to 9 that ScanLoadNotes reads; the paging form
    ''' appends DK_PAGENUM after these columns, so those ordinals still hold.
    ''' </summary>
    Private ReadOnly m_SelectString50 As String = "TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID]"
#End Region

#Region " Events "
    Public Delegate Sub NotesUpdateEventHandler(ByVal sender As Object, ByVal e As NotesEventArgs)

    Public Event NotesUpdated As NotesUpdateEventHandler
    ''' <summary>
    ''' Passed to NotesUpdating and NotesUpdated handlers with the row involved and the statement
    ''' type being run for it.
    ''' </summary>
    Public Class NotesEventArgs
      Inherits EventArgs

      Private m_statementType As StatementType
      Private m_dataRow As NotesDataSet.NotesRow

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
          Return Me.m_dataRow
        End Get
        Set(value As NotesDataSet.NotesRow)
          Me.m_dataRow = value
        End Set
      End Property
    End Class

    Public Event NotesUpdating As NotesUpdateEventHandler

    ''' <summary>
    ''' Raised after the INSERT, UPDATE or DELETE has executed, still inside the Update transaction.
    ''' </summary>
    Private Sub OnNotesUpdated(ByVal e As NotesEventArgs)
      RaiseEvent NotesUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised through AfterConfirmNotes before the SQL for a row is sent, with Gx_mode as the
    ''' statement type.
    ''' </summary>
    Private Sub OnNotesUpdating(ByVal e As NotesEventArgs)
      RaiseEvent NotesUpdating(Me, e)
    End Sub

#End Region

#Region " Accessors "
#Region " Member Variables "
    ''' <summary>
    ''' Statement type of the current row: taken from the row state in ReadRowNotes, forced to
    ''' Delete in Delete and to Select in ScanLoadNotes; it decides whether the concurrency check
    ''' runs and what NotesUpdating reports.
    ''' </summary>
    Private Gx_mode As StatementType
    ''' <summary>
    ''' Save slot for Gx_mode while it is switched temporarily.
    ''' </summary>
    Private sMode50 As StatementType
    ''' <summary>
    ''' Column values the current row had when it was loaded (its Original version), or its current
    ''' values for an added row; CheckOptimisticConcurrencyNotes compares them with what the
    ''' database holds now.
    ''' </summary>
    Private m__NoteCreatedOriginal As Object
    Private m__IsPublicOriginal As Object
    Private m__SendAsPopupOriginal As Object
    Private m__UserAcknowledgedOriginal As Object
    Private m__NoteTextOriginal As Object
    Private m__NoteDateOriginal As Object
    Private m__SendToUserIDOriginal As Object
    Private m__UserAcknowledgedTimeOriginal As Object
    Private m__UserIDOriginal As Object
#End Region
#End Region

#Region " Customized Queries "

#Region " Select "
    ''' <summary>
    ''' 1 when the last read produced a record, else 0; LoadDataNotes sets it back to 1 when it
    ''' loaded any row, and FillByNoteGUID turns it into its found result.
    ''' </summary>
    Dim RcdFound50 As Short
    ''' <summary>
    ''' SQL text built by the Scan methods before it is handed to GetCommand.
    ''' </summary>
    Private scmdbuf As String
    Private recordCount As Integer


#End Region ' Standard Select

#Region "Preconditions and Postconditions"
    ''' <summary>
    ''' True while Update is processing a row whose state is Deleted; set by ReadRowNotes and used
    ''' to route the row to Delete.
    ''' </summary>
    Dim _Gxremove As Boolean
    ''' <summary>
    ''' Mismatch flag carried from the first half of the column comparison in
    ''' CheckOptimisticConcurrencyNotes to the second.
    ''' </summary>
    Dim _Condition As Boolean
    Dim IsModified As Short
#End Region

#End Region

#Region " Instance Variables "
    Private m_WhereString As String
#End Region ' Instance Variables

#Region " Exceptions "
    ''' <summary>
    ''' Thrown by Fill(dataSet, noteGUID) when no row has that key.
    ''' </summary>
    <Serializable()> Public Class NotesNotFoundException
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

      ''' <summary>
      ''' Serialization constructor, needed so the exception can be rebuilt when it is deserialized.
      ''' </summary>
      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class


    ''' <summary>
    ''' Thrown from CheckIntegrityErrorsNotes when the row's UserID has no match in Users.
    ''' </summary>
    <Serializable()> Public Class UsersForeignKeyNotFoundException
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

      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class

    ' Foreign key not found
    <Serializable()> Public Class ForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ''' <summary>
      ''' The class is thrown from CheckIntegrityErrorsNotes when a foreign key error occurred but
      ''' the UserID does exist in Users.
      ''' </summary>
      Public Sub New()
        MyBase.New()
      End Sub

      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub

      Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub

      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class

    ''' <summary>
    ''' Thrown from CheckOptimisticConcurrencyNotes when the locking read reports the row as locked.
    ''' </summary>
    <Serializable()> Public Class NotesDataLockedException
      Inherits Deklarit.DataLockedException 'Notes record locked

      Public Sub New()
        MyBase.New()
      End Sub

      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub

      Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub

      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class

    ' data changed by other user exception
    <Serializable()> Public Class NotesDataChangedException
      Inherits Deklarit.DataChangedException

      ''' <summary>
      ''' The class is thrown from CheckOptimisticConcurrencyNotes when the database row is gone or
      ''' any column differs from the saved original.
      ''' </summary>
      Public Sub New()
        MyBase.New()
      End Sub

      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub

      Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub

      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class

    ' duplicate key exception
    <Serializable()> Public Class NotesDuplicateKeyException
      Inherits Deklarit.DuplicateKeyException

      ''' <summary>
      ''' The class is thrown from InsertNotes when the INSERT reports a duplicate key.
      ''' </summary>
      Public Sub New()
        MyBase.New()
      End Sub

      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub

      Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
      End Sub

      Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class
#End Region ' Exceptions

#Region "Transactions"
    ''' <summary>
    ''' If left Nothing, the next InitializeMembers fills it from the thread's transaction slot;
    ''' once set, the value stays for later calls.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements INotesDataAdapter.Transaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property

#End Region

#Region " IDataAdapter Implementations "

#Region " Properties "
    ''' <summary>
    ''' The setter discards its value, so reads always return Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
        Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so reads always return Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
        Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on every read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
        Return New DataTableMappingCollection()
      End Get
    End Property
#End Region

#Region " FillSchema "
    ''' <summary>
    ''' Returns the tables the set already has, without consulting schemaType or adding any; for a
    ''' set with no tables, tables(-1) gives a zero-length array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      Dim tables(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(tables, 0)
      Return tables
    End Function
#End Region

#Region " Fill "

    ''' <summary>
    ''' The NoteGUID column must hold a Guid, or the CType cast throws before any query runs.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal dataRecord As IDataRecord) As Integer
      Return Fill(dataSet, CType(dataRecord("NoteGUID"), Guid))
    End Function

    Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal dataRecord As DataRow) As Integer
      Return fill(dataSet, CType(dataRecord("NoteGUID"), Guid))
    End Function

    ''' <summary>
    ''' Returns 0 whether or not rows were loaded; not finding the key surfaces as
    ''' NotesNotFoundException, with the message built from the "inex" resource and the table name.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As NotesDataSet, ByVal noteGUID As Guid) As Integer Implements INotesDataAdapter.Fill

      If Not FillByNoteGUID(dataSet, noteGUID) Then
        ' No records were found
        Throw New NotesNotFoundException(String.Format(CultureInfo.InvariantCulture, ResourceManager.GetString("inex"), ResourceManagerTables.GetString("Notes")))
      End If
      Return 0

    End Function

    Public Overridable Function Fill(ByVal dataSet As NotesDataSet) As Integer Implements INotesDataAdapter.Fill

      ' Once GetFillParameters has been called and its Value set, Fill loads only the note whose
      ' GUID is in parameter 0. The Value must be a Guid or a GUID string, or the Guid constructor
      ' throws.
      If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
        Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))
      Else
        ' Without a fill parameter, every note is loaded.
        Try
          InitializeMembers()

          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
          NotesSet = dataSet

          ' A maxRows of -1 makes ScanStartNotes build the plain SELECT with no TOP and no
          ' row-number window.
          LoadChildNotes(0, -1)

          ' Rows added by the load are in the Added state; accepting them makes them Unchanged, so
          ' a later Update does not send them to InsertNotes.
          dataSet.AcceptChanges()

        Finally
          Cleanup()

        End Try
      End If
      Return 0

    End Function

    ' Load a single record in memory.
    Public Overridable Function FillByNoteGUID(ByVal dataSet As NotesDataSet, ByVal noteGUID As Guid) As Boolean Implements INotesDataAdapter.FillByNoteGUID

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      ' InitializeMembers runs before the Try, so Cleanup here only disposes a store that was
      ' built.
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        ' The key is set on a detached row; ScanByNoteGUID reads it back as the query parameter,
        ' and the row joins the table only if a record is found.
        rowNotes.NoteGUID = noteGUID

        LoadByNoteGUID(0, -1)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try
      ' RcdFound50 is a field, so it still holds the scan result after Cleanup has disposed the
      ' store.
      If RcdFound50 = 0 Then
        Return False
      Else
        Return True
      End If

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillByUserID(ByVal dataSet As NotesDataSet, ByVal userID As Int32) As Integer Implements INotesDataAdapter.FillByUserID

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        ' The filter lives on a detached row; ScanLoadNotes overwrites it with the first record,
        ' and when nothing matches the row is never added.
        rowNotes.UserID = userID

        LoadByUserID(0, -1)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillPageByUserID(ByVal dataSet As NotesDataSet, ByVal userID As System.Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageByUserID

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.UserID = userID

        ' Example: startRow 20 and maxRows 10 load the 21st to 30th matching notes in NoteGUID
        ' order; startRow 0 uses a TOP query instead.
        LoadByUserID(startRow, maxRows)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillBySendToUserID(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Int32) As Integer Implements INotesDataAdapter.FillBySendToUserID

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.SendToUserID = sendToUserID

        LoadBySendToUserID(0, -1)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillPageBySendToUserID(ByVal dataSet As NotesDataSet, ByVal sendToUserID As System.Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserID

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.SendToUserID = sendToUserID

        LoadBySendToUserID(startRow, maxRows)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillBySendToUserIDUserAcknowledged(ByVal dataSet As NotesDataSet, ByVal sendToUserID As System.Int32, ByVal userAcknowledged As Boolean) As Integer Implements INotesDataAdapter.FillBySendToUserIDUserAcknowledged

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.SendToUserID = sendToUserID
        ' Both filter values are placed on the detached row, where
        ' ScanBySendToUserIDUserAcknowledged reads them as parameters.
        rowNotes.UserAcknowledged = userAcknowledged

        LoadBySendToUserIDUserAcknowledged(0, -1)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillPageBySendToUserIDUserAcknowledged(ByVal dataSet As NotesDataSet, ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserIDUserAcknowledged

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.SendToUserID = sendToUserID
        rowNotes.UserAcknowledged = userAcknowledged

        LoadBySendToUserIDUserAcknowledged(startRow, maxRows)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillBySendToUserIDUserAcknowledgedSendAsPopup(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Int32, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As Integer Implements INotesDataAdapter.FillBySendToUserIDUserAcknowledgedSendAsPopup

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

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

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillPageBySendToUserIDUserAcknowledgedSendAsPopup(ByVal dataSet As NotesDataSet, ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal sendAsPopup As System.Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserIDUserAcknowledgedSendAsPopup

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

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

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal dataSet As NotesDataSet, ByVal sendToUserID As Int32, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean, ByVal noteDate As Date) As Integer Implements INotesDataAdapter.FillBySendToUserIDUserAcknowledgedSendAsPopupNoteDate

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.SendToUserID = sendToUserID
        rowNotes.UserAcknowledged = userAcknowledged
        rowNotes.SendAsPopup = sendAsPopup
        ' The date filter goes through ResetTime before it is used; the matching count method
        ' binds its date as given.
        rowNotes.NoteDate = ResetTime(noteDate)

        LoadBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(0, -1)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ' LoadByUsers - no query (but query required for paging)
    Public Overridable Function FillPageBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal dataSet As NotesDataSet, ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal sendAsPopup As System.Boolean, ByVal noteDate As System.DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPageBySendToUserIDUserAcknowledgedSendAsPopupNoteDate

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        NotesSet = dataSet
        rowNotes = NotesSet.Notes.NewNotesRow()

        rowNotes.SendToUserID = sendToUserID
        rowNotes.UserAcknowledged = userAcknowledged
        rowNotes.SendAsPopup = sendAsPopup
        rowNotes.NoteDate = ResetTime(noteDate)

        LoadBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(startRow, maxRows)

        dataSet.AcceptChanges()

      Finally
        Cleanup()

      End Try

      Return 0

    End Function

    ''' <summary>
    ''' Same wrapper pattern as the other count methods: InitializeMembers before, Cleanup in
    ''' Finally even when the query throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByUserID(ByVal userID As System.Int32) As Integer Implements INotesDataAdapter.GetRecordCountByUserID

      Try
        InitializeMembers()

        Return GetInternalRecordCountByUserID(userID)
      Finally
        Cleanup()

      End Try
    End Function
    ' StandardSelect
    Private Function GetInternalRecordCountByUserID(ByVal userID As System.Int32) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' generate a standard select using fields from the Notes table
      cmNotesSelect5 = connDefault.GetCommand("SELECT COUNT(*) FROM [Notes] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)

      ' Parameters are added only when the command has none, so a command that already holds them
      ' is not given a second set.
      If cmNotesSelect5.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
      End If

      cmNotesSelect5.SetParameter(0, userID)

      NotesSelect5 = cmNotesSelect5.FetchData()
      ' A NULL count is read as 0 instead of being passed to GetInt32.
      If NotesSelect5.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = NotesSelect5.GetInt32(0)
      End If
      NotesSelect5.Close()

      Return recordCount
    End Function

    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, INotesDataAdapter.Fill
      ' Checked first, so a Nothing set fails with ArgumentNullException instead of later inside
      ' the load.
      If dataSet Is Nothing Then
        Throw New ArgumentNullException("dataSet")
      End If
      NotesSet = TryCast(dataSet, NotesDataSet)
      If Not NotesSet Is Nothing Then
        Return Fill(NotesSet)
      Else

        ' An untyped set is filled through a private NotesDataSet and then merged, so the caller's
        ' set receives the Notes table and rows while this method returns 0.
        NotesSet = New NotesDataSet
        Fill(NotesSet)
        dataSet.Merge(NotesSet)
        Return 0

      End If

    End Function

    ''' <summary>
    ''' Loads one page of all notes; maxRows -1 loads every note, and maxRows 0 with startRow 0
    ''' loads none.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As NotesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INotesDataAdapter.FillPage

      InitializeMembers()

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
    ''' Counts all notes with the same wrapper pattern as the filtered counts.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements INotesDataAdapter.GetRecordCount

      Try
        InitializeMembers()

        Return GetInternalRecordCount()
      Finally
        Cleanup()

      End Try
    End Function

    ' StandardSelect
    Private Function GetInternalRecordCount() As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' generate a standard select using fields from the Notes table
      cmNotesSelect6 = connDefault.GetCommand("SELECT COUNT(*) FROM [Notes] WITH (NOLOCK) ", False)

      ' This query has no parameters, so no parameter setup is needed before FetchData.
      NotesSelect6 = cmNotesSelect6.FetchData()
      If NotesSelect6.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = NotesSelect6.GetInt32(0)
      End If
      NotesSelect6.Close()

      Return recordCount
    End Function
#End Region ' Fill


#Region " GetFillParameters "
    ''' <summary>
    ''' The same array is returned on every call, so a Value a caller sets on element 0 is what
    ''' Fill(NotesDataSet) later reads. Example: set GetFillParameters()(0).Value to a Guid, then
    ''' Fill(set) loads only that note.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

      If Me.fillDataParameters Is Nothing Then
        ' The factory is looked up by the SqlClient invariant name; GetFactory throws if that
        ' provider is not registered.
        Dim dbProviderFactory As DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim noteGUIDFillParam As DbParameter = dbProviderFactory.CreateParameter

        noteGUIDFillParam.ParameterName = "NoteGUID"
        noteGUIDFillParam.DbType = DbType.Guid
        Me.fillDataParameters = New DbParameter() {noteGUIDFillParam}

      End If
      Return Me.fillDataParameters
    End Function
#End Region 'GetFillParamters

#Region " Update "
    ''' <summary>
    ''' Writes every changed row of the Notes table in one connection transaction and returns 0
    ''' whatever the number of rows written.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, INotesDataAdapter.Update

      ' this next line is to give an entry point for stored procedures routing
      InitializeMembers()

      ' A set that is not a NotesDataSet, or Nothing, gives Nothing here and ends in the
      ' ArgumentException branch below.
      NotesSet = TryCast(dataSet, NotesDataSet)

      ' The connection is opened before the type test, which is why the error branch also has to
      ' call Cleanup.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      If Not NotesSet Is Nothing Then
        Try
          ' One transaction for all rows: an error on any row rolls back the rows already written
          ' in this call.
          connDefault.BeginTransaction()


          ' The loop variable is the rowNotes field itself, so every helper called below works on
          ' the current row.
          For Each rowNotes In NotesSet.Notes
            If IsRowChanged(rowNotes) Then
              ReadRowNotes()
              ' Routing: Added rows go to InsertNotes, rows that ReadRowNotes found Deleted go to
              ' Delete, and all other changed rows go to UpdateNotes.
              If rowNotes.RowState = DataRowState.Added Then
                InsertNotes()
              ElseIf _Gxremove Then
                Delete()
              Else
                UpdateNotes()
              End If
            End If
          Next
          ' connDefault.Commit() may throw a DuplicateNameException.
          ' Do not catch it here, propagate it to the client
          connDefault.Commit()

          ' This runs only after the commit, turning added and modified rows into Unchanged and
          ' removing deleted ones, so the same set can be passed to Update again.
          dataSet.AcceptChanges()

        Catch e As Exception

          ' a problem occured, rollback all changes
          connDefault.Rollback()

          ' rethrow the exception
          Throw e

        Finally
          Cleanup()

        End Try
      Else
        ' The Finally above does not cover this branch, so the store is disposed here before the
        ' throw.
        Cleanup()
        Throw New ArgumentException(ResourceManager.GetString("nulldset"))

      End If

      Return 0

    End Function

#End Region ' Update
#End Region ' Standard IDataAdapter Implementation

#Region " Internal Helper Methods "
    ''' <summary>
    ''' Adds the filled rowNotes to the table; LoadDataNotes calls it once for each loaded record.
    ''' </summary>
    Private Sub LoadRowNotes()

      AddRowNotes()

    End Sub

    ''' <summary>
    ''' Prepares rowNotes for writing: sets Gx_mode from the row state, rewrites the date columns,
    ''' saves the original values for the concurrency check and flags deleted rows.
    ''' </summary>
    Private Sub ReadRowNotes()
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowNotes.RowState)
      ' A Deleted row's current values cannot be read in ADO.NET, so the date columns are
      ' rewritten only for rows that still have them.
      If rowNotes.RowState <> DataRowState.Deleted Then
        ' NoteCreated and UserAcknowledgedTime pass through ResetMillisecondsObject and NoteDate
        ' through ResetTimeObject, so the values later written are these rewritten ones.
        rowNotes("NoteCreated") = ResetMillisecondsObject(rowNotes("NoteCreated"))
        rowNotes("NoteDate") = ResetTimeObject(rowNotes("NoteDate"))
        rowNotes("UserAcknowledgedTime") = ResetMillisecondsObject(rowNotes("UserAcknowledgedTime"))
      End If

      ' An Added row has no Original version in ADO.NET, so its current values are saved instead;
      ' for Insert the concurrency check is skipped anyway.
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

      _Gxremove = (rowNotes.RowState = DataRowState.Deleted)

      ' Later steps read columns of rowNotes, which a Deleted row does not allow, so rowNotes is
      ' replaced by the row DataSetUtil.CloneOriginalDataRow returns.
      If _Gxremove Then
        rowNotes = CType(DataSetUtil.CloneOriginalDataRow(rowNotes), NotesDataSet.NotesRow)
      End If

    End Sub

    ''' <summary>
    ''' Rejects a row whose NoteGUID equals Guid.Empty with EmptyNotAllowedException, before any
    ''' INSERT or UPDATE is sent.
    ''' </summary>
    Private Sub CheckExtendedTableNotes()
      ' No extended tables

      If Guid.Empty.Equals(rowNotes.NoteGUID) Then
        Throw New Deklarit.EmptyNotAllowedException(String.Format(ResourceManager.GetString("notnullempty"), "Note GUID"))
      End If
    End Sub

    ''' <summary>
    ''' Called only after a statement reported a foreign key error, and it throws on both paths:
    ''' UsersForeignKeyNotFoundException when no Users row has this UserID, otherwise
    ''' ForeignKeyNotFoundException with the "refinterror" message.
    ''' </summary>
    Private Sub CheckIntegrityErrorsNotes()
      Dim cmNotesUsers As ReadWriteCommand = connDefault.GetCommand("SELECT [UserID] FROM [Users] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
      If cmNotesUsers.IDbCommand.Parameters.Count = 0 Then
        cmNotesUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
      End If
      cmNotesUsers.SetParameter(0, rowNotes("UserID"))
      Dim usersReader As IDataReader = cmNotesUsers.FetchData()
      If Not cmNotesUsers.HasMoreRows Then
        usersReader.Close()
        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, ResourceManager.GetString("inex"), ResourceManagerTables.GetString("Users")))
      Else
        usersReader.Close()
        Throw New ForeignKeyNotFoundException(ResourceManager.GetString("refinterror"))
      End If


    End Sub

    ''' <summary>
    ''' Reads the note whose key is in rowNotes into rowNotes by the same column ordinals as
    ''' ScanLoadNotes, setting RcdFound50 to 1 when found and 0 when not.
    ''' </summary>
    Private Sub GetByPrimaryKey()
      Dim cmUnqNotes As ReadWriteCommand = connDefault.GetCommand("SELECT [NoteGUID], [NoteCreated], [IsPublic], [SendAsPopup], [UserAcknowledged], [NoteText], [NoteDate], [SendToUserID], [UserAcknowledgedTime], [UserID] FROM [Notes] WITH (NOLOCK) WHERE [NoteGUID] = @NoteGUID ", False)
      '' generate the standard select using fields from the Notes table
      If cmUnqNotes.IDbCommand.Parameters.Count = 0 Then
        cmUnqNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))
      End If
      cmUnqNotes.SetParameterGuid(0, rowNotes("NoteGUID"))

      Dim reader As IDataReader = cmUnqNotes.FetchData()

      If cmUnqNotes.HasMoreRows Then

        RcdFound50 = 1


        rowNotes("NoteGUID") = dsDefault.Db.GetGuidNE(reader, 0)
        rowNotes("NoteCreated") = dsDefault.Db.GetDateTime(reader, 1)
        rowNotes("IsPublic") = dsDefault.Db.GetBoolean(reader, 2)
        rowNotes("SendAsPopup") = dsDefault.Db.GetBoolean(reader, 3)
        rowNotes("UserAcknowledged") = dsDefault.Db.GetBoolean(reader, 4)
        rowNotes("NoteText") = dsDefault.Db.GetString(reader, 5)
        rowNotes("NoteDate") = dsDefault.Db.GetDateTimeNE(reader, 6)
        rowNotes("SendToUserID") = dsDefault.Db.GetInt32(reader, 7)
        rowNotes("UserAcknowledgedTime") = dsDefault.Db.GetDateTime(reader, 8)
        rowNotes("UserID") = dsDefault.Db.GetInt32(reader, 9)
        sMode50 = Gx_mode
        Gx_mode = StatementType.Select

        Gx_mode = sMode50
      Else
        RcdFound50 = 0


      End If
      reader.Close()
    End Sub

    ''' <summary>
    ''' Optimistic concurrency check: re-reads the row under UPDLOCK and throws if it is locked,
    ''' missing, or differs in any column from the saved originals.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyNotes()
      If Gx_mode = StatementType.Insert Then


        ' No version checking

      Else
        ' UPDLOCK holds an update lock on the row inside the connection transaction, so another
        ' writer cannot change it between this check and the write that follows.
        Dim cmUnqNotes As ReadWriteCommand = connDefault.GetCommand("SELECT [NoteGUID], [NoteCreated], [IsPublic], [SendAsPopup], [UserAcknowledged], [NoteText], [NoteDate], [SendToUserID], [UserAcknowledgedTime], [UserID] FROM [Notes] WITH (UPDLOCK) WHERE [NoteGUID] = @NoteGUID ", False)
        '' generate the standard select using fields from the Notes table
        If cmUnqNotes.IDbCommand.Parameters.Count = 0 Then
          cmUnqNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))
        End If
        cmUnqNotes.SetParameterGuid(0, rowNotes("NoteGUID"))

        Dim reader As IDataReader = cmUnqNotes.FetchData()

        ' Tested before any column is read; the reader is closed before the throw.
        If cmUnqNotes.Locked Then
          reader.Close()
          Throw New NotesDataLockedException(String.Format(CultureInfo.InvariantCulture, ResourceManager.GetString("lock"), ResourceManagerTables.GetString("Notes")))
        End If

        _Condition = False

        ' HasMoreRows is tested first, and OrElse stops there, so a missing row counts as changed
        ' without any column being read.
        If Not cmUnqNotes.HasMoreRows OrElse Not ObjectDateTimeEquals(m__NoteCreatedOriginal, dsDefault.Db.GetDateTime(reader, 1)) OrElse Not m__IsPublicOriginal.Equals(dsDefault.Db.GetBoolean(reader, 2)) OrElse Not m__SendAsPopupOriginal.Equals(dsDefault.Db.GetBoolean(reader, 3)) OrElse Not m__UserAcknowledgedOriginal.Equals(dsDefault.Db.GetBoolean(reader, 4)) OrElse Not ObjectStringEquals(m__NoteTextOriginal, dsDefault.Db.GetString(reader, 5)) Then
          _Condition = True
        End If


        ' The comparison is split into two conditions, and _Condition carries the first result
        ' into the second; dates and strings use the typed helpers, other columns use Equals on
        ' the boxed originals.
        If _Condition OrElse Not ObjectDateEquals(m__NoteDateOriginal, dsDefault.Db.GetDateTimeNE(reader, 6)) OrElse Not m__SendToUserIDOriginal.Equals(dsDefault.Db.GetInt32(reader, 7)) OrElse Not ObjectDateTimeEquals(m__UserAcknowledgedTimeOriginal, dsDefault.Db.GetDateTime(reader, 8)) OrElse Not m__UserIDOriginal.Equals(dsDefault.Db.GetInt32(reader, 9)) Then
          reader.Close()
          Throw New NotesDataChangedException(String.Format(CultureInfo.InvariantCulture, ResourceManager.GetString("waschg"), ResourceManagerTables.GetString("Notes")))
        End If
        reader.Close()

      End If
    End Sub


    ''' <summary>
    ''' Order matters: the concurrency check (skipped when Gx_mode is Insert), the key check,
    ''' NotesUpdating, the INSERT, the error flags, and then NotesUpdated.
    ''' </summary>
    Private Sub InsertNotes()

      CheckOptimisticConcurrencyNotes()

      CheckExtendedTableNotes()

      ' After Confirm
      AfterConfirmNotes()

      ' Column list, placeholder list and parameter indices below all follow the same order,
      ' starting with NoteGUID at index 0.
      Dim cmdInsertNotes As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Notes] ([NoteGUID], [NoteCreated], [IsPublic], [SendAsPopup], [UserAcknowledged], [NoteText], [NoteDate], [SendToUserID], [UserAcknowledgedTime], [UserID]) VALUES (@NoteGUID, @NoteCreated, @IsPublic, @SendAsPopup, @UserAcknowledged, @NoteText, @NoteDate, @SendToUserID, @UserAcknowledgedTime, @UserID)", False)
      If cmdInsertNotes.IDbCommand.Parameters.Count = 0 Then
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteCreated", DbType.DateTime))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsPublic", DbType.Boolean))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteText", DbType.AnsiString))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledgedTime", DbType.DateTime))
        cmdInsertNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
      End If
      'duplicate key & fk exceptions
      cmdInsertNotes.ErrorMask = cmdInsertNotes.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError
      ' With both masks set, duplicate key and foreign key failures are reported through DupKey
      ' and ForeignKeyError, which are tested after ExecuteStmt.
      cmdInsertNotes.ErrorMask = cmdInsertNotes.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKeyError

      cmdInsertNotes.SetParameterGuid(0, rowNotes("NoteGUID"))
      ' NoteCreated and UserAcknowledgedTime are DbType.DateTime and use
      ' SetParameterDateTimeObject, while NoteDate is DbType.Date and uses SetParameterDate.
      cmdInsertNotes.SetParameterDateTimeObject(1, rowNotes("NoteCreated"))
      cmdInsertNotes.SetParameter(2, rowNotes("IsPublic"))
      cmdInsertNotes.SetParameter(3, rowNotes("SendAsPopup"))
      cmdInsertNotes.SetParameter(4, rowNotes("UserAcknowledged"))
      cmdInsertNotes.SetParameter(5, rowNotes("NoteText"))
      cmdInsertNotes.SetParameterDate(6, rowNotes("NoteDate"))
      cmdInsertNotes.SetParameter(7, rowNotes("SendToUserID"))
      cmdInsertNotes.SetParameterDateTimeObject(8, rowNotes("UserAcknowledgedTime"))
      cmdInsertNotes.SetParameter(9, rowNotes("UserID"))
      cmdInsertNotes.ExecuteStmt()

      ' A duplicate NoteGUID throws NotesDuplicateKeyException; a foreign key failure goes to
      ' CheckIntegrityErrorsNotes, which always throws, so NotesUpdated is raised only when the
      ' INSERT succeeded.
      If cmdInsertNotes.DupKey Then
        Throw New NotesDuplicateKeyException(ResourceManager.GetString("noupdate"))

      ElseIf cmdInsertNotes.ForeignKeyError Then
        CheckIntegrityErrorsNotes()


      End If

      ' Raised while the transaction is still open; Update commits only after every row has gone
      ' through.
      OnNotesUpdated(New NotesEventArgs(rowNotes, StatementType.Insert))
      EndLevelNotes()

    End Sub

    '( Gx_mode = "UPD" )
    Private Sub UpdateNotes()

      ' UPDATE path: the same checks and events as InsertNotes, but here the concurrency check
      ' runs, because Gx_mode is not Insert.
      CheckOptimisticConcurrencyNotes()

      CheckExtendedTableNotes()

      ' After Confirm
      AfterConfirmNotes()

      ' NoteGUID is only in the WHERE clause, so the key is never changed; its parameter is added
      ' last to match the placeholder order.
      Dim cmdUpdateNotes As ReadWriteCommand = connDefault.GetCommand("UPDATE [Notes] SET [NoteCreated]=@NoteCreated, [IsPublic]=@IsPublic, [SendAsPopup]=@SendAsPopup, [UserAcknowledged]=@UserAcknowledged, [NoteText]=@NoteText, [NoteDate]=@NoteDate, [SendToUserID]=@SendToUserID, [UserAcknowledgedTime]=@UserAcknowledgedTime, [UserID]=@UserID  WHERE [NoteGUID] = @NoteGUID", False)
      If cmdUpdateNotes.IDbCommand.Parameters.Count = 0 Then
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteCreated", DbType.DateTime))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsPublic", DbType.Boolean))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteText", DbType.AnsiString))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledgedTime", DbType.DateTime))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        cmdUpdateNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))
      End If
      'fk exceptions
      cmdUpdateNotes.ErrorMask = cmdUpdateNotes.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError


      cmdUpdateNotes.SetParameterDateTimeObject(0, rowNotes("NoteCreated"))
      cmdUpdateNotes.SetParameter(1, rowNotes("IsPublic"))
      cmdUpdateNotes.SetParameter(2, rowNotes("SendAsPopup"))
      cmdUpdateNotes.SetParameter(3, rowNotes("UserAcknowledged"))
      cmdUpdateNotes.SetParameter(4, rowNotes("NoteText"))
      cmdUpdateNotes.SetParameterDate(5, rowNotes("NoteDate"))
      cmdUpdateNotes.SetParameter(6, rowNotes("SendToUserID"))
      cmdUpdateNotes.SetParameterDateTimeObject(7, rowNotes("UserAcknowledgedTime"))
      cmdUpdateNotes.SetParameter(8, rowNotes("UserID"))
      cmdUpdateNotes.SetParameterGuid(9, rowNotes("NoteGUID"))
      cmdUpdateNotes.ExecuteStmt()

      ' Only the foreign key mask is set for UPDATE, so a key conflict is not tested here.
      If cmdUpdateNotes.ForeignKeyError Then
        CheckIntegrityErrorsNotes()


      End If

      OnNotesUpdated(New NotesEventArgs(rowNotes, StatementType.Update))
      EndLevelNotes()

    End Sub

    ''' <summary>
    ''' Delete path for rows flagged by ReadRowNotes; rowNotes is the row from CloneOriginalDataRow,
    ''' so its columns can be read.
    ''' </summary>
    Private Sub Delete()

      ' Set before the concurrency check so the check runs and NotesUpdating reports Delete.
      Gx_mode = StatementType.Delete

      CheckOptimisticConcurrencyNotes()


      ' After Confirm
      AfterConfirmNotes()

      Dim cmdDeleteNotes As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Notes] " & " WHERE [NoteGUID] = @NoteGUID", False)
      If cmdDeleteNotes.IDbCommand.Parameters.Count = 0 Then
        cmdDeleteNotes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))
      End If
      cmdDeleteNotes.ErrorMask = cmdDeleteNotes.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError

      cmdDeleteNotes.SetParameterGuid(0, rowNotes("NoteGUID"))
      cmdDeleteNotes.ExecuteStmt()

      ' Raised after the DELETE has run and before rowNotes.Delete().
      OnNotesUpdated(New NotesEventArgs(rowNotes, StatementType.Delete))

      rowNotes.Delete()

      ' Gx_mode is saved and restored around EndLevelNotes.
      sMode50 = Gx_mode
      Gx_mode = StatementType.Delete
      EndLevelNotes()
      Gx_mode = sMode50

    End Sub


    ''' <summary>
    ''' Resets IsModified once a row has been written.
    ''' </summary>
    Private Sub EndLevelNotes()

      IsModified = 0

    End Sub

    ''' <summary>
    ''' Builds one of three SELECT forms. With maxRows -1 it is a plain ordered SELECT; with
    ''' startRow 0 and maxRows 5 it is TOP 5; with startRow 20 and maxRows 10 it numbers rows by
    ''' NoteGUID and keeps DK_PAGENUM 21 to 30.
    ''' </summary>
    Private Sub ScanByNoteGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

      ' generate the where string 
      m_WhereString = " WHERE TM1.[NoteGUID] = @NoteGUID"

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          ' Paging is done with ROW_NUMBER over NoteGUID, so pages stay stable only while the set
          ' of matching keys does not change between calls.
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      ' The SQL text changes with startRow and maxRows, so the command is fetched again on every
      ' scan.
      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteGUID", DbType.Guid))

      End If
      cmNotesSelect9.SetParameterGuid(0, rowNotes("NoteGUID"))

      NotesSelect9 = cmNotesSelect9.FetchData()

      ' ScanLoadNotes checks whether the first record exists; LoadDataNotes then copies and adds
      ' each record, closes the reader and sets RcdFound50.
      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)


    End Sub

    ''' <summary>
    ''' Same three query forms as ScanByNoteGUID, filtered by the SendToUserID on rowNotes.
    ''' </summary>
    Private Sub ScanBySendToUserID(ByVal startRow As Integer, ByVal maxRows As Integer)


      ' generate the where string 
      m_WhereString = " WHERE TM1.[SendToUserID] = @SendToUserID"

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))

      End If
      ' The value comes from the detached row a FillBy method prepared, not from a method
      ' argument.
      cmNotesSelect9.SetParameter(0, rowNotes("SendToUserID"))


      NotesSelect9 = cmNotesSelect9.FetchData()

      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)


    End Sub

    ''' <summary>
    ''' Same query forms, filtered by UserAcknowledged and SendToUserID.
    ''' </summary>
    Private Sub ScanBySendToUserIDUserAcknowledged(ByVal startRow As Integer, ByVal maxRows As Integer)


      ' generate the where string 
      m_WhereString = " WHERE TM1.[UserAcknowledged] = @UserAcknowledged and TM1.[SendToUserID] = @SendToUserID"

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))

      End If
      ' Index 0 is @UserAcknowledged and index 1 is @SendToUserID, matching the order the
      ' parameters were added, not the method's argument order.
      cmNotesSelect9.SetParameter(0, rowNotes("UserAcknowledged"))
      cmNotesSelect9.SetParameter(1, rowNotes("SendToUserID"))

      NotesSelect9 = cmNotesSelect9.FetchData()

      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)


    End Sub

    ''' <summary>
    ''' Same query forms, filtered by three columns bound in WHERE-clause order: SendAsPopup,
    ''' UserAcknowledged, SendToUserID.
    ''' </summary>
    Private Sub ScanBySendToUserIDUserAcknowledgedSendAsPopup(ByVal startRow As Integer, ByVal maxRows As Integer)


      ' generate the where string 
      m_WhereString = " WHERE TM1.[SendAsPopup] = @SendAsPopup and TM1.[UserAcknowledged] = @UserAcknowledged and TM1.[SendToUserID] = @SendToUserID"

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))

      End If
      cmNotesSelect9.SetParameter(0, rowNotes("SendAsPopup"))
      cmNotesSelect9.SetParameter(1, rowNotes("UserAcknowledged"))
      cmNotesSelect9.SetParameter(2, rowNotes("SendToUserID"))

      NotesSelect9 = cmNotesSelect9.FetchData()

      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)

    End Sub

    ''' <summary>
    ''' Same query forms with NoteDate added as a fourth filter, typed DbType.Date.
    ''' </summary>
    Private Sub ScanBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal startRow As Integer, ByVal maxRows As Integer)


      ' generate the where string 
      m_WhereString = " WHERE TM1.[SendAsPopup] = @SendAsPopup and TM1.[UserAcknowledged] = @UserAcknowledged and TM1.[NoteDate] = @NoteDate and TM1.[SendToUserID] = @SendToUserID"

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))

      End If
      cmNotesSelect9.SetParameter(0, rowNotes("SendAsPopup"))
      cmNotesSelect9.SetParameter(1, rowNotes("UserAcknowledged"))
      ' NoteDate is bound with SetParameterDate to match its DbType.Date parameter.
      cmNotesSelect9.SetParameterDate(2, rowNotes("NoteDate"))
      cmNotesSelect9.SetParameter(3, rowNotes("SendToUserID"))

      NotesSelect9 = cmNotesSelect9.FetchData()

      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)

    End Sub

    ''' <summary>
    ''' Same query forms, filtered by the UserID on rowNotes.
    ''' </summary>
    Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)


      ' generate the where string 
      m_WhereString = " WHERE TM1.[UserID] = @UserID"

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))

      End If
      cmNotesSelect9.SetParameter(0, rowNotes("UserID"))


      NotesSelect9 = cmNotesSelect9.FetchData()

      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)


    End Sub

    ''' <summary>
    ''' Loads all notes; with an empty where string the SQL forms are the same but the command takes
    ''' no parameters.
    ''' </summary>
    Private Sub ScanStartNotes(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' no where clause
      m_WhereString = ""

      If maxRows >= 0 Then
        If (startRow = 0) Then
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString50 & "  FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID]"
        Else
          scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString50 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[NoteGUID] ) AS DK_PAGENUM   FROM [Notes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
        End If
      Else
        ' not a paging query
        scmdbuf = "SELECT " & m_SelectString50 & " FROM [Notes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[NoteGUID] "
      End If

      cmNotesSelect9 = connDefault.GetCommand(scmdbuf, False)

      ' execute the command, return a result set
      NotesSelect9 = cmNotesSelect9.FetchData()

      RcdFound50 = 0
      ScanLoadNotes()

      LoadDataNotes(maxRows)


    End Sub

    ''' <summary>
    ''' Stores the Read result in HasMoreRows, so ScanLoadNotes sees the end of the result and sets
    ''' RcdFound50 to 0.
    ''' </summary>
    Private Sub ScanNextNotes()
      cmNotesSelect9.HasMoreRows = NotesSelect9.Read()

      RcdFound50 = 0
      ScanLoadNotes()

    End Sub

    ''' <summary>
    ''' Copies columns 0 to 9 of the current record into rowNotes by ordinal, in m_SelectString50
    ''' order, and sets RcdFound50 to 1; when no record is left it changes nothing and RcdFound50
    ''' stays 0.
    ''' </summary>
    Private Sub ScanLoadNotes()

      Gx_mode = StatementType.Select
      If cmNotesSelect9.HasMoreRows Then

        RcdFound50 = 1


        rowNotes("NoteGUID") = dsDefault.Db.GetGuidNE(NotesSelect9, 0)
        rowNotes("NoteCreated") = dsDefault.Db.GetDateTime(NotesSelect9, 1)
        rowNotes("IsPublic") = dsDefault.Db.GetBoolean(NotesSelect9, 2)
        rowNotes("SendAsPopup") = dsDefault.Db.GetBoolean(NotesSelect9, 3)
        rowNotes("UserAcknowledged") = dsDefault.Db.GetBoolean(NotesSelect9, 4)
        rowNotes("NoteText") = dsDefault.Db.GetString(NotesSelect9, 5)
        rowNotes("NoteDate") = dsDefault.Db.GetDateTimeNE(NotesSelect9, 6)
        rowNotes("SendToUserID") = dsDefault.Db.GetInt32(NotesSelect9, 7)
        rowNotes("UserAcknowledgedTime") = dsDefault.Db.GetDateTime(NotesSelect9, 8)
        rowNotes("UserID") = dsDefault.Db.GetInt32(NotesSelect9, 9)
      End If

    End Sub

    ''' <summary>
    ''' Closes the shared reader, so no scan can read further until a new query is fetched.
    ''' </summary>
    Private Sub ScanEndNotes()

      NotesSelect9.Close()

    End Sub

    ''' <summary>
    ''' Gx_mode tells handlers which statement is about to run for rowNotes.
    ''' </summary>
    Private Sub AfterConfirmNotes()

      OnNotesUpdating(New NotesEventArgs(rowNotes, Gx_mode))

    End Sub

    ''' <summary>
    ''' Gives the next record a fresh detached row, so the row just added to the table is not
    ''' overwritten.
    ''' </summary>
    Private Sub CreateNewRowNotes()

      rowNotes = NotesSet.Notes.NewNotesRow()

    End Sub

    ''' <summary>
    ''' EnforceConstraints is saved before BeginLoadData and restored after EndLoadData, so the
    ''' caller's setting survives the load whatever those calls leave it at.
    ''' </summary>
    Private Sub LoadChildNotes(ByVal startRow As Integer, ByVal maxRows As Integer)

      CreateNewRowNotes()

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      ' BeginLoadData suspends notifications, index upkeep and constraints while rows are added;
      ' EndLoadData restores them and checks the loaded rows.
      NotesSet.Notes.BeginLoadData()
      ScanStartNotes(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

    End Sub

    ''' <summary>
    ''' Copies up to maxRows records into the table. Example: with 3 matches and maxRows 2 the loop
    ''' adds two rows and stops because rowsLoaded equals maxRows; with maxRows -1 rowsLoaded never
    ''' equals it, so all 3 are added.
    ''' </summary>
    Private Sub LoadDataNotes(ByVal maxRows As Integer)
      Dim rowsLoaded As Integer = 0

      If RcdFound50 <> 0 Then
        ' Re-reads the current record into rowNotes, so the detached row the FillBy method
        ' prepared receives the first record's values.
        ScanLoadNotes()
        Do While RcdFound50 <> 0 AndAlso rowsLoaded <> maxRows

          rowsLoaded += 1

          LoadRowNotes()
          CreateNewRowNotes()
          ScanNextNotes()
        Loop
      End If
      ' After the final failed Read, RcdFound50 is 0, so it is set back to 1 when any row was
      ' added; FillByNoteGUID relies on this to report a find.
      If rowsLoaded > 0 Then
        RcdFound50 = 1
      End If
      ScanEndNotes()

      ' Leaves rowNotes on the last row of the table, so it no longer points at the detached row
      ' created for the next record.
      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If
    End Sub

    ''' <summary>
    ''' Same load bracket as LoadChildNotes around ScanByNoteGUID; the other LoadBy methods below
    ''' differ only in the Scan method they call.
    ''' </summary>
    Private Sub LoadByNoteGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      NotesSet.Notes.BeginLoadData()
      ScanByNoteGUID(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If

    End Sub

    Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      NotesSet.Notes.BeginLoadData()
      ScanByUserID(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If

    End Sub

    Private Sub LoadBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      NotesSet.Notes.BeginLoadData()
      ScanBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If

    End Sub

    Private Sub LoadBySendToUserIDUserAcknowledgedSendAsPopup(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      NotesSet.Notes.BeginLoadData()
      ScanBySendToUserIDUserAcknowledgedSendAsPopup(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If

    End Sub

    Private Sub LoadBySendToUserIDUserAcknowledged(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      NotesSet.Notes.BeginLoadData()
      ScanBySendToUserIDUserAcknowledged(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If

    End Sub

    Private Sub LoadBySendToUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enforceConstraints As Boolean = NotesSet.EnforceConstraints

      NotesSet.Notes.BeginLoadData()
      ScanBySendToUserID(startRow, maxRows)
      NotesSet.Notes.EndLoadData()
      NotesSet.EnforceConstraints = enforceConstraints

      If NotesSet.Notes.Count > 0 Then
        rowNotes = NotesSet.Notes.Item(NotesSet.Notes.Count - 1)
      End If

    End Sub

    ''' <summary>
    ''' AddNotesRow attaches rowNotes to the table, where it is in the Added state until the
    ''' caller's AcceptChanges.
    ''' </summary>
    Private Sub AddRowNotes()

      NotesSet.Notes.AddNotesRow(rowNotes)

    End Sub

    ''' <summary>
    ''' Disposes the store built by InitializeMembers; called from Finally blocks so it also runs
    ''' when a query throws.
    ''' </summary>
    Protected Sub Cleanup()

      dsDefault.Dispose()

    End Sub

#End Region ' Internal Helper Methods


  End Class

End Namespace
