' Holds referral rows in a single Referral table and gives typed access to them on top of DataSet,
' DataTable and DataRow. The data set's constructor builds a ReferralDataTable, whose own
' constructor builds its eleven columns. Both objects cache what they build in fields, and
' InitVars rebinds those fields by name after a clone or after a table is removed from Tables.
' ReferralDataTable makes its rows ReferralRow objects and re-raises the four base row events as
' typed events that carry a ReferralRowChangeEvent. ReferralRow reads and writes each column
' through the table's cached column objects, turns failed DBNull reads into StrongTypingException,
' and offers an Is...Null and Set...Null pair for each column.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientReferrals data provider: one client's referrals, with the
''' referrer's full name. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpClientReferralsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table InitClass creates. The Referral property hands it out, and
    ''' InitVars refreshes it by looking up the name "Referral" in Tables, so it becomes Nothing
    ''' once that table has been removed.
    ''' </summary>
    Private tableReferral As ReferralDataTable

    ''' <summary>
    ''' The schema is built inside BeginInit/EndInit. SchemaChanged is attached to both the Tables
    ''' and the Relations collections, so a later removal from either one rebinds the cached table
    ''' field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are added after InitClass, so the Tables.Add made there never reaches
        ' SchemaChanged; it would be ignored anyway, being an Add rather than a Remove.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility tells designer code serialization to write the table's contents rather
    ''' than a new table object. The getter just returns the cached field, so it yields Nothing
    ''' after the table has been removed.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Referral() As ReferralDataTable
        Get
            Return Me.tableReferral
        End Get
    End Property

    ''' <summary>
    ''' The base Clone copies the schema, not the rows, into a new object of this type. InitVars
    ''' then rebinds the cached table field, and through it the column fields, by name to the tables
    ''' the copy actually holds, so Referral on the copy refers to the copy's own table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpClientReferralsDataSet = CType(MyBase.Clone, dpClientReferralsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Called by Clone and SchemaChanged. The Nothing check keeps it from failing when no table
    ''' named "Referral" remains; if a table of another type held that name, the CType here would
    ''' throw InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableReferral = CType(MyBase.Tables("Referral"), ReferralDataTable)
        If (Not (Me.tableReferral) Is Nothing) Then
            Me.tableReferral.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions trigger a rebind. After "Referral" is removed the field is Nothing, and
    ''' a table added back later under that name arrives as an Add action, so Referral stays Nothing
    ''' until InitVars runs again.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace are what the data set writes when it is serialized to XML or an
    ''' XML schema. The table is then created and added, so the field and the Tables collection
    ''' start out holding the same object.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpClientReferralsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientReferrals"
        Me.tableReferral = New ReferralDataTable()
        MyBase.Tables.Add(Me.tableReferral)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events of ReferralDataTable; the event argument carries the
    ''' row already cast to ReferralRow, together with the base DataRowAction.
    ''' </summary>
    Public Delegate Sub ReferralRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferralRowChangeEvent)

    ''' <summary>
    ''' For Each over the table works through IEnumerable, which hands out the enumerator of Rows.
    ''' No constraints are declared, so rows need not have distinct GUIDs.
    ''' </summary>
    <Serializable()> Public Class ReferralDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields set in InitClass and re-read by name in InitVars. Every ReferralRow
        ''' accessor goes through them, so they have to stay bound to columns of this very table
        ''' instance.
        ''' </summary>
        Private columnReferralGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnReferralDate As DataColumn
        Private columnReferralDurationNoOfVisits As DataColumn
        Private columnEAPReferralQtyUsed As DataColumn
        Private columnEAPReferralNumber As DataColumn
        Private columnIsCurrentReferral As DataColumn
        Private columnReferrerGUID As DataColumn
        Private columnReferrerFullName As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Each event is raised by an overridden On... method only after the base DataTable has
        ''' raised its own untyped event for the same change.
        ''' </summary>
        Public Event ReferralRowChanged As ReferralRowChangeEventHandler
        Public Event ReferralRowChanging As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleted As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleting As ReferralRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass and before the data set adds the table, which is
            ' what lets the data set's InitVars find it under "Referral".
            Me.TableName = "Referral"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Mirrors Rows.Count, so rows marked Deleted but not yet accepted are still counted;
        ''' Browsable(False) keeps the property out of property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Valid indexes run from 0 to Count - 1, and anything else fails in Rows(index). The cast
        ''' holds because the base class creates this table's rows through NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralRow
            Get
                Return CType(Me.Rows(index), ReferralRow)
            End Get
        End Property

        ''' <summary>
        ''' Items come back typed as Object, so a loop needs a ReferralRow variable or a cast.
        ''' Adding or removing rows during the loop invalidates the enumerator.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the columns but no rows. InitVars then rebinds the column fields
        ''' by name, so the typed ...Column properties of the copy return the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReferralDataTable = CType(MyBase.Clone, ReferralDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Takes a row made by NewReferralRow and filled in by the caller; Rows.Add throws if the
        ''' row already belongs to this table or another one.
        ''' </summary>
        Public Sub AddReferralRow(ByVal row As ReferralRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are assigned by position through ItemArray, so their order must match the column
        ''' order in InitClass. For example, referralDurationNoOfVisits = 6 and eAPReferralQtyUsed =
        ''' 2 land at indexes 3 and 4, the ReferralDurationNoOfVisits and EAPReferralQtyUsed
        ''' columns. The Guid, Date, Integer and Boolean parameters cannot carry DBNull, so a row
        ''' missing such values needs NewReferralRow plus the Set...Null methods.
        ''' </summary>
        Public Function AddReferralRow(ByVal referralGUID As System.Guid, ByVal clientGUID As System.Guid, ByVal referralDate As Date, ByVal referralDurationNoOfVisits As Integer, ByVal eAPReferralQtyUsed As Integer, ByVal eAPReferralNumber As String, ByVal isCurrentReferral As Boolean, ByVal referrerGUID As System.Guid, ByVal referrerFullName As String, ByVal friendlyClientID As String, ByVal preferredName As String) As ReferralRow
            Dim rowReferralRow As ReferralRow = CType(Me.NewRow, ReferralRow)
            rowReferralRow.ItemArray = New Object() {referralGUID, clientGUID, referralDate, referralDurationNoOfVisits, eAPReferralQtyUsed, eAPReferralNumber, isCurrentReferral, referrerGUID, referrerFullName, friendlyClientID, preferredName}
            ' Adding raises RowChanging and RowChanged with Action Add, which the overrides below
            ' pass on as ReferralRowChanging and ReferralRowChanged.
            Me.Rows.Add(rowReferralRow)
            Return rowReferralRow
        End Function

        ''' <summary>
        ''' The new row stays detached until it is passed to AddReferralRow. Each of its columns
        ''' starts as DBNull because no column has a default value.
        ''' </summary>
        Public Function NewReferralRow() As ReferralRow
            Return CType(Me.NewRow, ReferralRow)
        End Function

        ''' <summary>
        ''' The base class creates this table's rows through this method, whether through NewRow or
        ''' while loading, which is what makes the ReferralRow casts elsewhere in the class hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferralRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class the row type of this table; it has to agree with the type
        ''' NewRowFromBuilder returns.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferralRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so no pending
        ''' deletion is left for change tracking; calling Delete on the row keeps one.
        ''' </summary>
        Public Sub RemoveReferralRow(ByVal row As ReferralRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The ...Column properties return the cached fields. A field is Nothing only if InitVars
        ''' found no column of that name, and the matching ReferralRow property then fails.
        ''' </summary>
        Public ReadOnly Property ReferralGUIDColumn() As DataColumn
            Get
                Return Me.columnReferralGUID
            End Get
        End Property

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property ReferralDateColumn() As DataColumn
            Get
                Return Me.columnReferralDate
            End Get
        End Property

        Public ReadOnly Property ReferralDurationNoOfVisitsColumn() As DataColumn
            Get
                Return Me.columnReferralDurationNoOfVisits
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyUsedColumn() As DataColumn
            Get
                Return Me.columnEAPReferralQtyUsed
            End Get
        End Property

        Public ReadOnly Property EAPReferralNumberColumn() As DataColumn
            Get
                Return Me.columnEAPReferralNumber
            End Get
        End Property

        Public ReadOnly Property IsCurrentReferralColumn() As DataColumn
            Get
                Return Me.columnIsCurrentReferral
            End Get
        End Property

        Public ReadOnly Property ReferrerGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameColumn() As DataColumn
            Get
                Return Me.columnReferrerFullName
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        ''' <summary>
        ''' Looks each column up by the name InitClass gave it; a renamed or missing column leaves
        ''' its field Nothing without raising any error here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferralGUID = MyBase.Columns("ReferralGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnReferralDate = MyBase.Columns("ReferralDate")
            Me.columnReferralDurationNoOfVisits = MyBase.Columns("ReferralDurationNoOfVisits")
            Me.columnEAPReferralQtyUsed = MyBase.Columns("EAPReferralQtyUsed")
            Me.columnEAPReferralNumber = MyBase.Columns("EAPReferralNumber")
            Me.columnIsCurrentReferral = MyBase.Columns("IsCurrentReferral")
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferrerFullName = MyBase.Columns("ReferrerFullName")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        ''' <summary>
        ''' The column order here fixes the ItemArray positions used by AddReferralRow. Each column
        ''' maps to an XML element, keeps the default AllowDBNull of True, and gets a spaced caption
        ''' for display.
        ''' </summary>
        Private Sub InitClass()
            ' Three Guid columns are declared (ReferralGUID, ClientGUID and ReferrerGUID), and
            ' none of them is marked as a key or as unique, so duplicate values are accepted.
            Me.columnReferralGUID = New DataColumn("ReferralGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralGUID.Caption = "Referral GUID"
            MyBase.Columns.Add(Me.columnReferralGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnReferralDate = New DataColumn("ReferralDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnReferralDate.Caption = "Referral Date"
            MyBase.Columns.Add(Me.columnReferralDate)
            Me.columnReferralDurationNoOfVisits = New DataColumn("ReferralDurationNoOfVisits", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationNoOfVisits.Caption = "Referral Duration No Of Visits"
            MyBase.Columns.Add(Me.columnReferralDurationNoOfVisits)
            Me.columnEAPReferralQtyUsed = New DataColumn("EAPReferralQtyUsed", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnEAPReferralQtyUsed.Caption = "EAP Referral Qty Used"
            MyBase.Columns.Add(Me.columnEAPReferralQtyUsed)
            Me.columnEAPReferralNumber = New DataColumn("EAPReferralNumber", GetType(System.String), Nothing, MappingType.Element)
            Me.columnEAPReferralNumber.Caption = "EAP Referral Number"
            MyBase.Columns.Add(Me.columnEAPReferralNumber)
            Me.columnIsCurrentReferral = New DataColumn("IsCurrentReferral", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsCurrentReferral.Caption = "Is Current Referral"
            MyBase.Columns.Add(Me.columnIsCurrentReferral)
            Me.columnReferrerGUID = New DataColumn("ReferrerGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerGUID.Caption = "Referrer GUID"
            MyBase.Columns.Add(Me.columnReferrerGUID)
            Me.columnReferrerFullName = New DataColumn("ReferrerFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFullName.Caption = "Referrer Full Name"
            MyBase.Columns.Add(Me.columnReferrerFullName)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged handlers run before
            ' ReferralRowChanged handlers.
            MyBase.OnRowChanged(e)
            RaiseEvent ReferralRowChanged(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferralRowChanging(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' For a deletion the row is already in the Deleted state here, so reading its typed
            ' properties in a ReferralRowDeleted handler throws; read the values in
            ' ReferralRowDeleting instead.
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferralRowDeleted(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferralRowDeleting(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of one row. Each property maps to one column of ReferralDataTable through the
    ''' column fields of the table the row belongs to.
    ''' </summary>
    Public Class ReferralRow
        Inherits DataRow
        ''' <summary>
        ''' Set once in the constructor. A DataRow never changes its table, so this reference stays
        ''' valid for the row's whole life.
        ''' </summary>
        Private tableReferral As ReferralDataTable

        ''' <summary>
        ''' The constructor is Friend, so rows are created from inside this assembly through
        ''' NewRowFromBuilder. At that point Me.Table is the ReferralDataTable that asked for the
        ''' row, so the cast holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableReferral = CType(Me.Table, ReferralDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull value cannot be converted to Guid, so the InvalidCastException is rewrapped as
        ''' StrongTypingException. Callers that may meet a missing value check IsReferralGUIDNull
        ''' first.
        ''' </summary>
        Public Property ReferralGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Assigning raises RowChanging and RowChanged on the table, and through them the
                ' typed ReferralRow events.
                Me(Me.tableReferral.ReferralGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferralGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralGUIDColumn)
        End Function

        ''' <summary>
        ''' System.Convert.DBNull is DBNull.Value; afterwards IsReferralGUIDNull returns True and
        ''' the getter throws.
        ''' </summary>
        Public Sub SetReferralGUIDNull()
            Me(Me.tableReferral.ReferralGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableReferral.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored as System.DateTime, including any time of day. A DBNull date throws in the getter
        ''' rather than reading as the default Date value.
        ''' </summary>
        Public Property ReferralDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableReferral.ReferralDateColumn) = value
            End Set
        End Property

        Public Function IsReferralDateNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDateColumn)
        End Function

        Public Sub SetReferralDateNull()
            Me(Me.tableReferral.ReferralDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull visit count throws instead of reading as 0, so IsReferralDurationNoOfVisitsNull
        ''' is the way to tell a missing count from a zero one.
        ''' </summary>
        Public Property ReferralDurationNoOfVisits() As Integer
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralDurationNoOfVisitsColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralDurationNoOfVisits because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableReferral.ReferralDurationNoOfVisitsColumn) = value
            End Set
        End Property

        Public Function IsReferralDurationNoOfVisitsNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDurationNoOfVisitsColumn)
        End Function

        Public Sub SetReferralDurationNoOfVisitsNull()
            Me(Me.tableReferral.ReferralDurationNoOfVisitsColumn) = System.Convert.DBNull
        End Sub

        Public Property EAPReferralQtyUsed() As Integer
            Get
                Try
                    Return CType(Me(Me.tableReferral.EAPReferralQtyUsedColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value EAPReferralQtyUsed because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableReferral.EAPReferralQtyUsedColumn) = value
            End Set
        End Property

        Public Function IsEAPReferralQtyUsedNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralQtyUsedColumn)
        End Function

        Public Sub SetEAPReferralQtyUsedNull()
            Me(Me.tableReferral.EAPReferralQtyUsedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Even for this String property, DBNull is not returned as Nothing: the conversion throws
        ''' and is rewrapped, so a missing number can only be detected with IsEAPReferralNumberNull.
        ''' </summary>
        Public Property EAPReferralNumber() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.EAPReferralNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value EAPReferralNumber because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.EAPReferralNumberColumn) = value
            End Set
        End Property

        Public Function IsEAPReferralNumberNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralNumberColumn)
        End Function

        Public Sub SetEAPReferralNumberNull()
            Me(Me.tableReferral.EAPReferralNumberColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Because the column allows DBNull, a row can hold no current-referral flag at all.
        ''' IsIsCurrentReferralNull reports that third state, and the getter throws on it.
        ''' </summary>
        Public Property IsCurrentReferral() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableReferral.IsCurrentReferralColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value IsCurrentReferral because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableReferral.IsCurrentReferralColumn) = value
            End Set
        End Property

        Public Function IsIsCurrentReferralNull() As Boolean
            Return Me.IsNull(Me.tableReferral.IsCurrentReferralColumn)
        End Function

        Public Sub SetIsCurrentReferralNull()
            Me(Me.tableReferral.IsCurrentReferralColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull rule as the other Guid properties: IsReferrerGUIDNull tells whether a
        ''' referrer is recorded before this getter is read.
        ''' </summary>
        Public Property ReferrerGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ReferrerGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerGUIDColumn)
        End Function

        Public Sub SetReferrerGUIDNull()
            Me(Me.tableReferral.ReferrerGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored separately from ReferrerGUID, and nothing in the table keeps the two consistent,
        ''' so setting one leaves the other unchanged.
        ''' </summary>
        Public Property ReferrerFullName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerFullNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFullName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerFullNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerFullNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerFullNameColumn)
        End Function

        Public Sub SetReferrerFullNameNull()
            Me(Me.tableReferral.ReferrerFullNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' FriendlyClientID and PreferredName are plain strings held on each referral row; nothing
        ''' inside this data set ties them to the ClientGUID value.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableReferral.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableReferral.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction of the base event; both are set once in the
    ''' constructor and exposed only through read-only properties.
    ''' </summary>
    Public Class ReferralRowChangeEvent
        Inherits EventArgs
        Private eventRow As ReferralRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ReferralRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ReferralRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Tells handlers why the event fired, for example Add for a new row, Change for an edited
        ''' value or Delete for a removal.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
