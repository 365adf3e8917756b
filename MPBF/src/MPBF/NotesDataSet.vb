' Holds notes in memory as a DataSet with one typed table of ten columns, a typed row class and a
' typed event-argument class. The columns are a Guid key, creation, note and acknowledgement
' dates, three Boolean flags, the note text and two user ids. InitClass builds the table and
' caches it; the table caches every column and each row caches its table, so typed properties go
' straight to their column. InitVars re-binds the caches after Clone or the removal of a table or
' relation. Only the key column is constrained, so a new row holds DBNull everywhere else until
' values are assigned, and reading any of them first throws StrongTypingException.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Notes table, filled and saved by the NotesDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class NotesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table reference, refreshed by InitVars; it becomes Nothing once no table named Notes
    ''' remains in Tables.
    ''' </summary>
    Private tableNotes As NotesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Notes() As NotesDataTable
        Get
            Return Me.tableNotes
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket table creation and handler wiring as a single initialization.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As NotesDataSet = CType(MyBase.Clone, NotesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name; CType of a missing table gives Nothing, which the If guards
    ''' before the column fields are refreshed.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableNotes = CType(Me.Tables("Notes"), NotesDataTable)
        If (Not (Me.tableNotes) Is Nothing) Then
            Me.tableNotes.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Receives changes to both Tables and Relations; only removals re-bind the cached fields.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The DataSet name and namespace here are the ones used when the data is read or written as
    ''' XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "NotesDataSet"
        Me.Namespace = "http://www.tempuri.org/Notes"
        Me.tableNotes = New NotesDataTable()
        Me.Tables.Add(Me.tableNotes)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events; the argument holds the typed row and its
    ''' action.
    ''' </summary>
    Public Delegate Sub NotesRowChangeEventHandler(ByVal sender As Object, ByVal e As NotesRowChangeEvent)

    ''' <summary>
    ''' Typed table for notes; every column is cached in a field that InitClass fills and InitVars
    ''' refreshes.
    ''' </summary>
    <Serializable()> Public Class NotesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Only this key column carries constraints. The other nine allow DBNull and have no
        ''' default value, so they start as DBNull in a new row.
        ''' </summary>
        Private columnNoteGUID As DataColumn
        Private columnNoteCreated As DataColumn
        Private columnIsPublic As DataColumn
        Private columnSendAsPopup As DataColumn
        Private columnUserAcknowledged As DataColumn
        Private columnNoteText As DataColumn
        Private columnNoteDate As DataColumn
        Private columnSendToUserID As DataColumn
        Private columnUserAcknowledgedTime As DataColumn
        Private columnUserID As DataColumn

        Public Event NotesRowChanged As NotesRowChangeEventHandler
        Public Event NotesRowChanging As NotesRowChangeEventHandler
        Public Event NotesRowDeleted As NotesRowChangeEventHandler
        Public Event NotesRowDeleting As NotesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Notes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional access; an index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As NotesRow
            Get
                Return CType(Me.Rows(index), NotesRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows as is, so rows marked Deleted but not yet accepted are included.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance, so the cast succeeds. InitVars
        ''' then re-points all ten column fields at the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As NotesDataTable = CType(MyBase.Clone, NotesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base-class operations such as Clone create a NotesDataTable instead of a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New NotesDataTable()
        End Function

        Public ReadOnly Property NoteGUIDColumn() As DataColumn
            Get
                Return Me.columnNoteGUID
            End Get
        End Property

        Public ReadOnly Property NoteCreatedColumn() As DataColumn
            Get
                Return Me.columnNoteCreated
            End Get
        End Property

        Public ReadOnly Property IsPublicColumn() As DataColumn
            Get
                Return Me.columnIsPublic
            End Get
        End Property

        Public ReadOnly Property SendAsPopupColumn() As DataColumn
            Get
                Return Me.columnSendAsPopup
            End Get
        End Property

        Public ReadOnly Property UserAcknowledgedColumn() As DataColumn
            Get
                Return Me.columnUserAcknowledged
            End Get
        End Property

        Public ReadOnly Property NoteTextColumn() As DataColumn
            Get
                Return Me.columnNoteText
            End Get
        End Property

        Public ReadOnly Property NoteDateColumn() As DataColumn
            Get
                Return Me.columnNoteDate
            End Get
        End Property

        Public ReadOnly Property SendToUserIDColumn() As DataColumn
            Get
                Return Me.columnSendToUserID
            End Get
        End Property

        Public ReadOnly Property UserAcknowledgedTimeColumn() As DataColumn
            Get
                Return Me.columnUserAcknowledgedTime
            End Get
        End Property

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property

        ''' <summary>
        ''' A row whose NoteGUID already exists in the table breaks the primary key and raises a
        ''' ConstraintException.
        ''' </summary>
        Public Overloads Sub AddNotesRow(ByVal row As NotesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row with a fresh NoteGUID and DBNull in every other column. It joins
        ''' the table only when passed to AddNotesRow.
        ''' </summary>
        Public Function NewNotesRow() As NotesRow
            Return CType(Me.NewRow(), NotesRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted, so no
        ''' pending delete remains for a later save.
        ''' </summary>
        Public Sub RemoveNotesRow(ByVal row As NotesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Primary-key lookup; returns Nothing when no note has that Guid.
        ''' </summary>
        Public Function FindByNoteGUID(ByVal noteGUID As System.Guid) As NotesRow
            Return CType(Me.Rows.Find(New Object() {noteGUID}), NotesRow)
        End Function

        ''' <summary>
        ''' Called by the base table for every row it builds, including rows loaded from a data
        ''' source, so each row is a NotesRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New NotesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(NotesRow)
        End Function

        ''' <summary>
        ''' Re-reads all ten column fields by name. A column that is no longer present leaves its
        ''' field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNoteGUID = MyBase.Columns("NoteGUID")
            Me.columnNoteCreated = MyBase.Columns("NoteCreated")
            Me.columnIsPublic = MyBase.Columns("IsPublic")
            Me.columnSendAsPopup = MyBase.Columns("SendAsPopup")
            Me.columnUserAcknowledged = MyBase.Columns("UserAcknowledged")
            Me.columnNoteText = MyBase.Columns("NoteText")
            Me.columnNoteDate = MyBase.Columns("NoteDate")
            Me.columnSendToUserID = MyBase.Columns("SendToUserID")
            Me.columnUserAcknowledgedTime = MyBase.Columns("UserAcknowledgedTime")
            Me.columnUserID = MyBase.Columns("UserID")
        End Sub

        ''' <summary>
        ''' The key column rejects DBNull and duplicates, and its Guid.Empty default is overwritten
        ''' by the row constructor. The remaining columns keep default settings, so none of them is
        ''' required and NoteText has no length limit. PrimaryKey is set only after all ten columns
        ''' have been added.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNoteGUID = New DataColumn("NoteGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnNoteGUID.AllowDBNull = False
            Me.columnNoteGUID.Unique = True
            Me.columnNoteGUID.DefaultValue = System.Guid.Empty
            Me.columnNoteGUID.Caption = "Note GUID"
            Me.Columns.Add(Me.columnNoteGUID)
            ' NoteCreated, NoteDate and UserAcknowledgedTime are DateTime columns; their row
            ' properties expose them as Date.
            Me.columnNoteCreated = New DataColumn("NoteCreated", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnNoteCreated.Caption = "Note Created"
            Me.Columns.Add(Me.columnNoteCreated)
            ' IsPublic, SendAsPopup and UserAcknowledged are Boolean columns that may also be
            ' DBNull, so each effectively has three states.
            Me.columnIsPublic = New DataColumn("IsPublic", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsPublic.Caption = "Is Public"
            Me.Columns.Add(Me.columnIsPublic)
            Me.columnSendAsPopup = New DataColumn("SendAsPopup", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnSendAsPopup.Caption = "Send As Popup"
            Me.Columns.Add(Me.columnSendAsPopup)
            Me.columnUserAcknowledged = New DataColumn("UserAcknowledged", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnUserAcknowledged.Caption = "User Acknowledged"
            Me.Columns.Add(Me.columnUserAcknowledged)
            Me.columnNoteText = New DataColumn("NoteText", GetType(System.String), Nothing, MappingType.Element)
            Me.columnNoteText.Caption = "Note Text"
            Me.Columns.Add(Me.columnNoteText)
            Me.columnNoteDate = New DataColumn("NoteDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnNoteDate.Caption = "Note Date"
            Me.Columns.Add(Me.columnNoteDate)
            ' SendToUserID and UserID are Int32 columns that may be DBNull when no user is
            ' recorded.
            Me.columnSendToUserID = New DataColumn("SendToUserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnSendToUserID.Caption = "Send To User ID"
            Me.Columns.Add(Me.columnSendToUserID)
            Me.columnUserAcknowledgedTime = New DataColumn("UserAcknowledgedTime", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnUserAcknowledgedTime.Caption = "User Acknowledged Time"
            Me.Columns.Add(Me.columnUserAcknowledgedTime)
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserID.Caption = "User ID"
            Me.Columns.Add(Me.columnUserID)
            Me.PrimaryKey = New DataColumn() {Me.columnNoteGUID}
        End Sub

        ''' <summary>
        ''' Each override lets the base class raise its untyped event first, then raises the typed
        ''' event with the row cast to NotesRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent NotesRowChanged(Me, New NotesRowChangeEvent(CType(e.Row, NotesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent NotesRowChanging(Me, New NotesRowChangeEvent(CType(e.Row, NotesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent NotesRowDeleted(Me, New NotesRowChangeEvent(CType(e.Row, NotesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent NotesRowDeleting(Me, New NotesRowChangeEvent(CType(e.Row, NotesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view over one note. Every property except NoteGUID may hold DBNull, and each of those
    ''' has an IsXNull check and a SetXNull setter.
    ''' </summary>
    Public Class NotesRow
        Inherits DataRow
        Private tableNotes As NotesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableNotes = CType(Me.Table, NotesDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.NoteGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' The getter has no DBNull handling because the key column disallows DBNull.
        ''' </summary>
        Public Property NoteGUID() As System.Guid
            Get
                Return CType(Me(Me.tableNotes.NoteGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableNotes.NoteGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Because of AllowDBNull False on the key column, this is False for rows held in the
        ''' table.
        ''' </summary>
        Public Function IsNoteGUIDNull() As Boolean
            Return Me.IsNull(Me.tableNotes.NoteGUIDColumn)
        End Function

        ''' <summary>
        ''' Reading DBNull makes the cast to Date throw InvalidCastException, which is rethrown as
        ''' StrongTypingException. The same pattern applies to every nullable property below.
        ''' </summary>
        Public Property NoteCreated() As Date
            Get
                Try
                    Return CType(Me(Me.tableNotes.NoteCreatedColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NoteCreated because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableNotes.NoteCreatedColumn) = value
            End Set
        End Property

        Public Function IsNoteCreatedNull() As Boolean
            Return Me.IsNull(Me.tableNotes.NoteCreatedColumn)
        End Function

        Public Sub SetNoteCreatedNull()
            Me(Me.tableNotes.NoteCreatedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' On a fresh row from NewNotesRow, IsPublic is still DBNull: IsIsPublicNull returns True
        ''' and this getter throws StrongTypingException until a value is assigned.
        ''' </summary>
        Public Property IsPublic() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableNotes.IsPublicColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value IsPublic because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableNotes.IsPublicColumn) = value
            End Set
        End Property

        Public Function IsIsPublicNull() As Boolean
            Return Me.IsNull(Me.tableNotes.IsPublicColumn)
        End Function

        Public Sub SetIsPublicNull()
            Me(Me.tableNotes.IsPublicColumn) = System.Convert.DBNull
        End Sub

        Public Property SendAsPopup() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableNotes.SendAsPopupColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SendAsPopup because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableNotes.SendAsPopupColumn) = value
            End Set
        End Property

        Public Function IsSendAsPopupNull() As Boolean
            Return Me.IsNull(Me.tableNotes.SendAsPopupColumn)
        End Function

        Public Sub SetSendAsPopupNull()
            Me(Me.tableNotes.SendAsPopupColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' UserAcknowledged and UserAcknowledgedTime are separate columns; setting one leaves the
        ''' other unchanged.
        ''' </summary>
        Public Property UserAcknowledged() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableNotes.UserAcknowledgedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserAcknowledged because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableNotes.UserAcknowledgedColumn) = value
            End Set
        End Property

        Public Function IsUserAcknowledgedNull() As Boolean
            Return Me.IsNull(Me.tableNotes.UserAcknowledgedColumn)
        End Function

        Public Sub SetUserAcknowledgedNull()
            Me(Me.tableNotes.UserAcknowledgedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull makes the String cast fail, so an unset note text throws instead of returning
        ''' Nothing or an empty string.
        ''' </summary>
        Public Property NoteText() As String
            Get
                Try
                    Return CType(Me(Me.tableNotes.NoteTextColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NoteText because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableNotes.NoteTextColumn) = value
            End Set
        End Property

        Public Function IsNoteTextNull() As Boolean
            Return Me.IsNull(Me.tableNotes.NoteTextColumn)
        End Function

        Public Sub SetNoteTextNull()
            Me(Me.tableNotes.NoteTextColumn) = System.Convert.DBNull
        End Sub

        Public Property NoteDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableNotes.NoteDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NoteDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableNotes.NoteDateColumn) = value
            End Set
        End Property

        Public Function IsNoteDateNull() As Boolean
            Return Me.IsNull(Me.tableNotes.NoteDateColumn)
        End Function

        Public Sub SetNoteDateNull()
            Me(Me.tableNotes.NoteDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' An Integer property cannot return Nothing for DBNull, so callers must test
        ''' IsSendToUserIDNull before reading.
        ''' </summary>
        Public Property SendToUserID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableNotes.SendToUserIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SendToUserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableNotes.SendToUserIDColumn) = value
            End Set
        End Property

        Public Function IsSendToUserIDNull() As Boolean
            Return Me.IsNull(Me.tableNotes.SendToUserIDColumn)
        End Function

        Public Sub SetSendToUserIDNull()
            Me(Me.tableNotes.SendToUserIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stays DBNull until assigned; nothing here fills it when UserAcknowledged changes.
        ''' </summary>
        Public Property UserAcknowledgedTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableNotes.UserAcknowledgedTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserAcknowledgedTime because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableNotes.UserAcknowledgedTimeColumn) = value
            End Set
        End Property

        Public Function IsUserAcknowledgedTimeNull() As Boolean
            Return Me.IsNull(Me.tableNotes.UserAcknowledgedTimeColumn)
        End Function

        Public Sub SetUserAcknowledgedTimeNull()
            Me(Me.tableNotes.UserAcknowledgedTimeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' As with SendToUserID, check IsUserIDNull first, because DBNull surfaces as
        ''' StrongTypingException rather than zero.
        ''' </summary>
        Public Property UserID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableNotes.UserIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableNotes.UserIDColumn) = value
            End Set
        End Property

        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableNotes.UserIDColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull, which the UserID column accepts since AllowDBNull was left at its
        ''' default.
        ''' </summary>
        Public Sub SetUserIDNull()
            Me(Me.tableNotes.UserIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments pairing the changed NotesRow with the DataRowAction that the base table
    ''' reported.
    ''' </summary>
    Public Class NotesRowChangeEvent
        Inherits EventArgs
        Private eventRow As NotesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As NotesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As NotesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
