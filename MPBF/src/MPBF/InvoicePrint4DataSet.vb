' Keeps one in-memory table of provider detail records and gives typed access to its six columns.
' The DataSet caches its table, the table caches its columns, and each row property reads and
' writes through those cached column objects. Clone and any removal from the Tables or Relations
' collection re-run InitVars to find the table and its columns again by name. Row events from the
' base DataTable are re-raised as typed events that carry the row and its DataRowAction.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the ProviderDetails table, filled by the InvoicePrint4DataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint4DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference returned by ProviderDetails. InitClass sets it, and InitVars resets it by
    ''' name, so it becomes Nothing when no table named ProviderDetails is present.
    ''' </summary>
    Private tableProviderDetails As ProviderDetailsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ProviderDetails() As ProviderDetailsDataTable
        Get
            ' Returns the cached field rather than searching Tables, so it is only as current as
            ' the last InitVars call.
            Return Me.tableProviderDetails
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        ' The table is created and added while the DataSet is flagged as initializing, and the
        ' handlers are attached afterwards.
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint4DataSet = CType(MyBase.Clone, InvoicePrint4DataSet)
        ' InitVars rebinds the table field and, through it, the column fields of the copy.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds ProviderDetails in Tables by name, then refreshes its column fields. A missing table
    ''' leaves the field Nothing and skips the refresh, and a table of the wrong type makes the
    ''' CType throw InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableProviderDetails = CType(Me.Tables("ProviderDetails"), ProviderDetailsDataTable)
        If (Not (Me.tableProviderDetails) Is Nothing) Then
            Me.tableProviderDetails.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Handles CollectionChanged from both Tables and Relations, and only a Remove triggers
    ''' InitVars. Example: removing the ProviderDetails table makes ProviderDetails return Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' Names this DataSet uses in its XML and schema output.
        Me.DataSetName = "InvoicePrint4DataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePrint4"
        Me.tableProviderDetails = New ProviderDetailsDataTable()
        Me.Tables.Add(Me.tableProviderDetails)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events of ProviderDetailsDataTable.
    ''' </summary>
    Public Delegate Sub ProviderDetailsRowChangeEventHandler(ByVal sender As Object, ByVal e As ProviderDetailsRowChangeEvent)

    ''' <summary>
    ''' Provider details table whose six DataColumn objects are cached in fields for
    ''' ProviderDetailsRow to use.
    ''' </summary>
    <Serializable()> Public Class ProviderDetailsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column references that InitClass fills and InitVars refreshes by name.
        ''' </summary>
        Private columnProviderDetailsGUID As DataColumn
        Private columnProviderNumber As DataColumn
        Private columnUserID As DataColumn
        Private columnLocationID As DataColumn
        Private columnHealthFundGUID As DataColumn
        Private columnHealthFund As DataColumn

        Public Event ProviderDetailsRowChanged As ProviderDetailsRowChangeEventHandler
        Public Event ProviderDetailsRowChanging As ProviderDetailsRowChangeEventHandler
        Public Event ProviderDetailsRowDeleted As ProviderDetailsRowChangeEventHandler
        Public Event ProviderDetailsRowDeleting As ProviderDetailsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' TableName is set before the columns are built, and it is the name the DataSet's
            ' InitVars searches for.
            Me.TableName = "ProviderDetails"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows marked Deleted whose deletion has not been accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ProviderDetailsRow
            Get
                ' An index outside 0 to Count - 1 throws from Rows. The cast holds because
                ' NewRowFromBuilder creates each row as a ProviderDetailsRow.
                Return CType(Me.Rows(index), ProviderDetailsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone creates the copy through CreateInstance, and InitVars then binds the
            ' copy's column fields to its own columns.
            Dim cln As ProviderDetailsDataTable = CType(MyBase.Clone, ProviderDetailsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New ProviderDetailsDataTable()
        End Function

        ''' <summary>
        ''' The row properties use this cached column. It is Nothing when InitVars found no column
        ''' named ProviderDetailsGUID, and the row property then fails.
        ''' </summary>
        Public ReadOnly Property ProviderDetailsGUIDColumn() As DataColumn
            Get
                Return Me.columnProviderDetailsGUID
            End Get
        End Property

        Public ReadOnly Property ProviderNumberColumn() As DataColumn
            Get
                Return Me.columnProviderNumber
            End Get
        End Property

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property

        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.columnLocationID
            End Get
        End Property

        Public ReadOnly Property HealthFundGUIDColumn() As DataColumn
            Get
                Return Me.columnHealthFundGUID
            End Get
        End Property

        Public ReadOnly Property HealthFundColumn() As DataColumn
            Get
                Return Me.columnHealthFund
            End Get
        End Property

        Public Overloads Sub AddProviderDetailsRow(ByVal row As ProviderDetailsRow)
            ' Rows.Add throws when the row already belongs to a table, so use rows from
            ' NewProviderDetailsRow.
            Me.Rows.Add(row)
        End Sub

        Public Function NewProviderDetailsRow() As ProviderDetailsRow
            ' The row comes from NewRowFromBuilder and stays detached until it is added.
            Return CType(Me.NewRow(), ProviderDetailsRow)
        End Function

        Public Sub RemoveProviderDetailsRow(ByVal row As ProviderDetailsRow)
            ' Removes the row outright instead of marking it Deleted, so no pending deletion is
            ' kept.
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProviderDetailsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ProviderDetailsRow)
        End Function

        ''' <summary>
        ''' A column name that is not found leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnProviderDetailsGUID = MyBase.Columns("ProviderDetailsGUID")
            Me.columnProviderNumber = MyBase.Columns("ProviderNumber")
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnLocationID = MyBase.Columns("LocationID")
            Me.columnHealthFundGUID = MyBase.Columns("HealthFundGUID")
            Me.columnHealthFund = MyBase.Columns("HealthFund")
        End Sub

        Private Sub InitClass()
            Me.columnProviderDetailsGUID = New DataColumn("ProviderDetailsGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnProviderDetailsGUID.Caption = "Provider Details GUID"
            Me.Columns.Add(Me.columnProviderDetailsGUID)
            ' ProviderNumber is the only column with a MaxLength; assigning more than 50
            ' characters throws.
            Me.columnProviderNumber = New DataColumn("ProviderNumber", GetType(System.String), Nothing, MappingType.Element)
            Me.columnProviderNumber.Caption = "Provider Number"
            Me.columnProviderNumber.MaxLength = 50
            Me.Columns.Add(Me.columnProviderNumber)
            ' UserID and LocationID are integer columns, so their row properties return Integer.
            Me.columnUserID = New DataColumn("UserID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnUserID.Caption = "User ID"
            Me.Columns.Add(Me.columnUserID)
            Me.columnLocationID = New DataColumn("LocationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLocationID.Caption = "Location ID"
            Me.Columns.Add(Me.columnLocationID)
            Me.columnHealthFundGUID = New DataColumn("HealthFundGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnHealthFundGUID.Caption = "Health Fund GUID"
            Me.Columns.Add(Me.columnHealthFundGUID)
            Me.columnHealthFund = New DataColumn("HealthFund", GetType(System.String), Nothing, MappingType.Element)
            Me.columnHealthFund.Caption = "Health Fund"
            Me.Columns.Add(Me.columnHealthFund)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Base handlers run first, then the typed event with e.Row cast to ProviderDetailsRow.
            MyBase.OnRowChanged(e)
            RaiseEvent ProviderDetailsRowChanged(Me, New ProviderDetailsRowChangeEvent(CType(e.Row, ProviderDetailsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' An exception thrown by a handler propagates to the code making the change and aborts
            ' it.
            RaiseEvent ProviderDetailsRowChanging(Me, New ProviderDetailsRowChangeEvent(CType(e.Row, ProviderDetailsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ProviderDetailsRowDeleted(Me, New ProviderDetailsRowChangeEvent(CType(e.Row, ProviderDetailsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised before deletion; a handler exception stops the delete.
            RaiseEvent ProviderDetailsRowDeleting(Me, New ProviderDetailsRowChangeEvent(CType(e.Row, ProviderDetailsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row that reads and writes values through the owning table's cached columns, with a
    ''' getter that throws on DBNull plus Is...Null and Set...Null for each column.
    ''' </summary>
    Public Class ProviderDetailsRow
        Inherits DataRow
        Private tableProviderDetails As ProviderDetailsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set from the builder, so the cast picks up the owning
            ' ProviderDetailsDataTable.
            Me.tableProviderDetails = CType(Me.Table, ProviderDetailsDataTable)
        End Sub

        Public Property ProviderDetailsGUID() As System.Guid
            Get
                ' DBNull cannot be cast to Guid, so the InvalidCastException is rethrown as
                ' StrongTypingException. A row fresh from NewProviderDetailsRow throws here until
                ' a value is assigned.
                Try
                    Return CType(Me(Me.tableProviderDetails.ProviderDetailsGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ProviderDetailsGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableProviderDetails.ProviderDetailsGUIDColumn) = value
            End Set
        End Property

        Public Function IsProviderDetailsGUIDNull() As Boolean
            Return Me.IsNull(Me.tableProviderDetails.ProviderDetailsGUIDColumn)
        End Function

        Public Sub SetProviderDetailsGUIDNull()
            Me(Me.tableProviderDetails.ProviderDetailsGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ProviderNumber() As String
            Get
                ' Throws StrongTypingException on DBNull, and an empty string is returned as is.
                Try
                    Return CType(Me(Me.tableProviderDetails.ProviderNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ProviderNumber because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' More than 50 characters is rejected by the column's MaxLength.
                Me(Me.tableProviderDetails.ProviderNumberColumn) = value
            End Set
        End Property

        Public Function IsProviderNumberNull() As Boolean
            Return Me.IsNull(Me.tableProviderDetails.ProviderNumberColumn)
        End Function

        Public Sub SetProviderNumberNull()
            Me(Me.tableProviderDetails.ProviderNumberColumn) = System.Convert.DBNull
        End Sub

        Public Property UserID() As Integer
            Get
                ' CType from DBNull to Integer throws instead of yielding 0, so use IsUserIDNull
                ' to tell a missing UserID from zero.
                Try
                    Return CType(Me(Me.tableProviderDetails.UserIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value UserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableProviderDetails.UserIDColumn) = value
            End Set
        End Property

        Public Function IsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableProviderDetails.UserIDColumn)
        End Function

        Public Sub SetUserIDNull()
            Me(Me.tableProviderDetails.UserIDColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationID() As Integer
            Get
                ' Same rule as UserID: a DBNull LocationID throws rather than reading as 0.
                Try
                    Return CType(Me(Me.tableProviderDetails.LocationIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableProviderDetails.LocationIDColumn) = value
            End Set
        End Property

        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableProviderDetails.LocationIDColumn)
        End Function

        Public Sub SetLocationIDNull()
            Me(Me.tableProviderDetails.LocationIDColumn) = System.Convert.DBNull
        End Sub

        Public Property HealthFundGUID() As System.Guid
            Get
                ' HealthFundGUID and the HealthFund text are independent columns, so either can be
                ' DBNull alone.
                Try
                    Return CType(Me(Me.tableProviderDetails.HealthFundGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HealthFundGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableProviderDetails.HealthFundGUIDColumn) = value
            End Set
        End Property

        Public Function IsHealthFundGUIDNull() As Boolean
            Return Me.IsNull(Me.tableProviderDetails.HealthFundGUIDColumn)
        End Function

        Public Sub SetHealthFundGUIDNull()
            Me(Me.tableProviderDetails.HealthFundGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property HealthFund() As String
            Get
                ' String getter that throws on DBNull, with no length limit on the column.
                Try
                    Return CType(Me(Me.tableProviderDetails.HealthFundColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HealthFund because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableProviderDetails.HealthFundColumn) = value
            End Set
        End Property

        Public Function IsHealthFundNull() As Boolean
            Return Me.IsNull(Me.tableProviderDetails.HealthFundColumn)
        End Function

        Public Sub SetHealthFundNull()
            ' After this call, reading HealthFund throws until a string is assigned.
            Me(Me.tableProviderDetails.HealthFundColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event arguments holding the affected row and its DataRowAction, both fixed at construction
    ''' and read-only.
    ''' </summary>
    Public Class ProviderDetailsRowChangeEvent
        Inherits EventArgs
        Private eventRow As ProviderDetailsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ProviderDetailsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ProviderDetailsRow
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
