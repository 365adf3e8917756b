' Holds client rows in one strongly typed table with five nullable columns: a client Guid, first
' and last names, a friendly client ID and a combined first-last name column. InvoicePrint6DataSet
' owns a single ClientDataTable. That table's InitClass builds the columns and caches each in a
' field, and ClientRow reads and writes cells through those fields. The table raises typed events
' that carry the row and its action. Because the fields are cached references, InitVars looks the
' table and its columns up again by name after Clone or after a table is removed from the set.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Client table, filled by the InvoicePrint6DataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint6DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one Client table. InitVars refreshes it after a clone and after any
    ''' removal from Tables, leaving Nothing if Client itself was removed.
    ''' </summary>
    Private tableClient As ClientDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than try to
    ''' assign this read-only property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            Return Me.tableClient
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup, so the table is added while the set is
        ' marked as initializing.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint6DataSet = CType(MyBase.Clone, InvoicePrint6DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name, so the field becomes Nothing once Client is removed; a plain
    ''' DataTable left under that name would make the CType throw InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableClient = CType(Me.Tables("Client"), ClientDataTable)
        ' When the table exists, its five column fields are re-read by name too, keeping ClientRow
        ' accessors on the current columns.
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions re-bind the fields; an Add or Refresh on the Tables or Relations
    ''' collection leaves the cached table unchanged.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "InvoicePrint6DataSet"
        ' DataSetName and Namespace set the root element name and the XML namespace used when the
        ' set is written or read as XML.
        Me.Namespace = "http://www.tempuri.org/InvoicePrint6"
        Me.tableClient = New ClientDataTable()
        Me.Tables.Add(Me.tableClient)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events that ClientDataTable raises.
    ''' </summary>
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)

    ''' <summary>
    ''' Enumerating yields the entries of Rows, which are ClientRow instances because
    ''' NewRowFromBuilder creates every row of this table.
    ''' </summary>
    <Serializable()> Public Class ClientDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references set by InitClass at construction and refreshed by InitVars; every
        ''' ClientRow accessor reads them.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnClientFirstLastName As DataColumn

        Public Event ClientRowChanged As ClientRowChangeEventHandler
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        Public Event ClientRowDeleting As ClientRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; it mirrors Rows.Count, so an empty table reports 0.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 fails inside Rows before the cast to ClientRow runs.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone copies the schema without rows; InitVars then rebinds the column fields
        ''' to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Makes the base class build ClientDataTable instances when it clones or copies, so the
        ''' CType calls in both Clone methods succeed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ClientDataTable()
        End Function

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        ''' <summary>
        ''' The row should come from this table's NewClientRow; Rows.Add throws ArgumentException
        ''' for a row that is already in a table or belongs to another table.
        ''' </summary>
        Public Overloads Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The row is detached, and all
        ''' five cells start as DBNull because no defaults are set.
        ''' </summary>
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow(), ClientRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright rather than marking it Deleted, so nothing remains
        ''' for a later update to delete.
        ''' </summary>
        Public Sub RemoveClientRow(ByVal row As ClientRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row this table creates is a ClientRow, which the casts in Item, NewClientRow and
        ''' the event overrides depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which row type to use when it allocates arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientRow)
        End Function

        ''' <summary>
        ''' Looks each column up by name; a name that is not found leaves its field Nothing, and
        ''' that column's row accessors then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
        End Sub

        ''' <summary>
        ''' No column sets AllowDBNull to False, a default value or a unique constraint, and no
        ''' primary key is defined. Every column therefore accepts DBNull, and two rows may share a
        ''' ClientGUID.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            Me.Columns.Add(Me.columnClientGUID)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            ' MaxLength is enforced when a value is set: assigning a 51-character first name
            ' throws ArgumentException, while 50 characters are accepted. LastName below uses the
            ' same limit.
            Me.columnFirstName.MaxLength = 50
            Me.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            Me.columnLastName.MaxLength = 50
            Me.Columns.Add(Me.columnLastName)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            ' Caps FriendlyClientID at 20 characters, so a 21-character value is rejected when it
            ' is assigned.
            Me.columnFriendlyClientID.MaxLength = 20
            Me.Columns.Add(Me.columnFriendlyClientID)
            ' No expression is passed and no MaxLength is set, so ClientFirstLastName is neither
            ' computed from FirstName and LastName nor length-limited; it holds whatever value is
            ' filled in or assigned.
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            Me.Columns.Add(Me.columnClientFirstLastName)
        End Sub

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers see the change before
        ''' ClientRowChanged is raised with the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised while the change is still pending, after the base RowChanging subscribers have
        ''' run.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        ''' <summary>
        ''' Follows the same order as OnRowChanged: base subscribers first, then the typed
        ''' ClientRowDeleted event.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Caches its owning table at construction, so each accessor reaches its column through that
    ''' table's fields.
    ''' </summary>
    Public Class ClientRow
        Inherits DataRow
        Private tableClient As ClientDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClient = CType(Me.Table, ClientDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A DBNull cell cannot be cast to Guid, and the resulting InvalidCastException
                    ' is rethrown as StrongTypingException. A row fresh from NewClientRow throws
                    ' here until ClientGUID is set.
                    Return CType(Me(Me.tableClient.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableClient.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    ' Converting DBNull to String also throws, so a missing name surfaces as
                    ' StrongTypingException; IsFirstNameNull separates DBNull from a stored empty
                    ' string.
                    Return CType(Me(Me.tableClient.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Writing through the indexer checks the 50-character limit and raises the table's
                ' changing and changed events when the row is attached.
                Me(Me.tableClient.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableClient.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    ' LastName follows the same DBNull rule as FirstName; test IsLastNameNull
                    ' before reading.
                    Return CType(Me(Me.tableClient.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableClient.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property FriendlyClientID() As String
            Get
                Try
                    ' Reading a DBNull friendly ID throws StrongTypingException; assignments
                    ' longer than 20 characters are rejected by the column.
                    Return CType(Me(Me.tableClient.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableClient.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientFirstLastName() As String
            Get
                Try
                    ' No length limit applies here, but a DBNull value still makes the getter
                    ' throw StrongTypingException; check IsClientFirstLastNameNull first.
                    Return CType(Me(Me.tableClient.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            ' System.Convert.DBNull is DBNull.Value, the marker that IsNull tests for.
            Me(Me.tableClient.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the row and action passed in by the table's event overrides; both are fixed at
    ''' construction and exposed read-only.
    ''' </summary>
    Public Class ClientRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientRow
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
