' Holds one table of referral rows with typed access. The data set builds and owns a
' ReferralDataTable of 22 columns, the table produces ReferralRow objects through its row-builder
' override, and each row reads and writes cells through column fields the table caches. The cached
' references at both levels are re-pointed by name in InitVars after a clone or a table removal.
' Row changes are re-raised as typed events that carry a ReferralRowChangeEvent. No column is
' computed: counts, durations, names and the current-referral flag are stored exactly as loaded or
' set, and a DBNull cell makes its typed getter throw.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpReferralList data provider: referrals dated in a range, with client and
''' referrer names, reason, source and the EAP visits remaining. Its adapters (MPBF.SQL, MPBF.SQLCE)
''' fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpReferralListDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the Referral table that the Referral property returns. InitVars keeps it
    ''' matched to whatever the Tables collection holds under that name.
    ''' </summary>
    Private tableReferral As ReferralDataTable

    ''' <summary>
    ''' Builds the table between BeginInit and EndInit, then subscribes to both collection events so
    ''' that later removals refresh the cached field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Any Remove in either collection routes through SchemaChanged; Add actions are ignored
        ' there.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents instead of the property
    ''' reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Referral() As ReferralDataTable
        Get
            Return Me.tableReferral
        End Get
    End Property

    ''' <summary>
    ''' The base clone produces a new dpReferralListDataSet with a copied schema. The copy's
    ''' tableReferral must then be re-read by name, otherwise its Referral property and column
    ''' fields would not point at its own table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpReferralListDataSet = CType(MyBase.Clone, dpReferralListDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by the name "Referral". If it is absent, the field becomes Nothing and so
    ''' does the Referral property.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableReferral = CType(MyBase.Tables("Referral"), ReferralDataTable)
        ' The column fields are re-bound only when a table was found; otherwise the call would
        ' throw on Nothing.
        If (Not (Me.tableReferral) Is Nothing) Then
            Me.tableReferral.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Refreshing on every removal keeps the property from returning a table that has left the
    ''' collection.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the set's name and XML namespace, then creates and adds the table. The table's
    ''' constructor names it "Referral", which is the key InitVars depends on.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpReferralListDataSet"
        Me.Namespace = "http://www.tempuri.org/dpReferralList"
        Me.tableReferral = New ReferralDataTable()
        MyBase.Tables.Add(Me.tableReferral)
    End Sub

    ''' <summary>
    ''' Delegate type for the four typed referral row events.
    ''' </summary>
    Public Delegate Sub ReferralRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferralRowChangeEvent)

    ''' <summary>
    ''' Typed table whose 22 columns are created in InitClass. Its rows are ReferralRow objects, and
    ''' IEnumerable lets a For Each run directly over it.
    ''' </summary>
    <Serializable()> Public Class ReferralDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached column references used by every ReferralRow accessor. InitClass sets them and
        ''' InitVars re-reads them by name.
        ''' </summary>
        Private columnReferralGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnClientFirstLastName As DataColumn
        Private columnClientLastFirstName As DataColumn
        Private columnReferrerGUID As DataColumn
        Private columnReferrerProviderID As DataColumn
        Private columnReferrerFullName As DataColumn
        Private columnReferrerLastFirstName As DataColumn
        Private columnReferralDetails As DataColumn
        Private columnReferralReasonGUID As DataColumn
        Private columnReferralReason As DataColumn
        Private columnReferralDate As DataColumn
        Private columnReferralDurationMonths As DataColumn
        Private columnReferralDurationNoOfVisits As DataColumn
        Private columnIsCurrentReferral As DataColumn
        Private columnReferralSourceGUID As DataColumn
        Private columnReferralSource As DataColumn
        Private columnEAPReferralNumber As DataColumn
        Private columnEAPReferralQtyUsed As DataColumn
        Private columnEAPReferralQtyRemaining As DataColumn
        Private columnReferralATAPSNo As DataColumn
        Private columnReferralOrderNo As DataColumn

        ''' <summary>
        ''' Each of these fires after the corresponding base DataTable event, with the row cast to
        ''' ReferralRow.
        ''' </summary>
        Public Event ReferralRowChanged As ReferralRowChangeEventHandler
        Public Event ReferralRowChanging As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleted As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleting As ReferralRowChangeEventHandler

        ''' <summary>
        ''' The name is assigned before the columns are built, so it exists by the time the data set
        ''' adds the table and InitVars searches for it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Referral"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Returns Rows.Count and is hidden from property browsers. For example, on a freshly
        ''' created table it is 0, and after one AddReferralRow call it is 1.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based access to Rows with a cast to ReferralRow. The cast holds because
        ''' NewRowFromBuilder builds every row of this table, and an index outside 0 to Count minus
        ''' 1 throws from the row collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralRow
            Get
                Return CType(Me.Rows(index), ReferralRow)
            End Get
        End Property

        ''' <summary>
        ''' Yields the contents of Rows as Object, so callers cast each item to ReferralRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Re-binds the copy's column fields by name so they refer to the cloned table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReferralDataTable = CType(MyBase.Clone, ReferralDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Appends a row that NewReferralRow built. The Add raises the changing and changed events
        ''' with action Add.
        ''' </summary>
        Public Sub AddReferralRow(ByVal row As ReferralRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' All 22 parameters are required, and the Guid, Date, Integer and Boolean ones cannot
        ''' carry DBNull. To leave for example ReferralDate empty, call NewReferralRow, then
        ''' SetReferralDateNull, fill the rest, and pass the row to the other overload.
        ''' </summary>
        Public Function AddReferralRow(ByVal referralGUID As System.Guid, ByVal clientGUID As System.Guid, ByVal clientFirstLastName As String, ByVal clientLastFirstName As String, ByVal referrerGUID As System.Guid, ByVal referrerProviderID As String, ByVal referrerFullName As String, ByVal referrerLastFirstName As String, ByVal referralDetails As String, ByVal referralReasonGUID As System.Guid, ByVal referralReason As String, ByVal referralDate As Date, ByVal referralDurationMonths As Integer, ByVal referralDurationNoOfVisits As Integer, ByVal isCurrentReferral As Boolean, ByVal referralSourceGUID As System.Guid, ByVal referralSource As String, ByVal eAPReferralNumber As String, ByVal eAPReferralQtyUsed As Integer, ByVal eAPReferralQtyRemaining As Integer, ByVal referralATAPSNo As String, ByVal referralOrderNo As String) As ReferralRow
            Dim rowReferralRow As ReferralRow = CType(Me.NewRow, ReferralRow)
            ' Positions must follow the column order in InitClass. Element 0 is ReferralGUID, 11
            ' is ReferralDate, 14 is IsCurrentReferral, 18 and 19 are the EAP used and remaining
            ' counts, and 21 is ReferralOrderNo. Swapping two same-typed arguments, such as used
            ' and remaining, would be stored silently in the wrong cells.
            rowReferralRow.ItemArray = New Object() {referralGUID, clientGUID, clientFirstLastName, clientLastFirstName, referrerGUID, referrerProviderID, referrerFullName, referrerLastFirstName, referralDetails, referralReasonGUID, referralReason, referralDate, referralDurationMonths, referralDurationNoOfVisits, isCurrentReferral, referralSourceGUID, referralSource, eAPReferralNumber, eAPReferralQtyUsed, eAPReferralQtyRemaining, referralATAPSNo, referralOrderNo}
            Me.Rows.Add(rowReferralRow)
            Return rowReferralRow
        End Function

        ''' <summary>
        ''' Gives a detached row whose cells are all DBNull. The row is not counted or enumerated
        ''' until it is added.
        ''' </summary>
        Public Function NewReferralRow() As ReferralRow
            Return CType(Me.NewRow, ReferralRow)
        End Function

        ''' <summary>
        ''' NewRow calls this for each row it creates, which is why every cast to ReferralRow in
        ''' this file succeeds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferralRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable the row type, so row arrays it builds are typed ReferralRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferralRow)
        End Function

        ''' <summary>
        ''' Removes the row from Rows, raising the deleting and deleted events.
        ''' </summary>
        Public Sub RemoveReferralRow(ByVal row As ReferralRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Column accessors let callers index a row or build a filter with the column object
        ''' instead of repeating its name as text.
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

        Public ReadOnly Property ClientFirstLastNameColumn() As DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property ReferrerGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerProviderIDColumn() As DataColumn
            Get
                Return Me.columnReferrerProviderID
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameColumn() As DataColumn
            Get
                Return Me.columnReferrerFullName
            End Get
        End Property

        Public ReadOnly Property ReferrerLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnReferrerLastFirstName
            End Get
        End Property

        Public ReadOnly Property ReferralDetailsColumn() As DataColumn
            Get
                Return Me.columnReferralDetails
            End Get
        End Property

        Public ReadOnly Property ReferralReasonGUIDColumn() As DataColumn
            Get
                Return Me.columnReferralReasonGUID
            End Get
        End Property

        Public ReadOnly Property ReferralReasonColumn() As DataColumn
            Get
                Return Me.columnReferralReason
            End Get
        End Property

        ''' <summary>
        ''' ReferralDateColumn.ColumnName can feed a Select filter or DataView sort, so the string
        ''' stays in step with InitClass.
        ''' </summary>
        Public ReadOnly Property ReferralDateColumn() As DataColumn
            Get
                Return Me.columnReferralDate
            End Get
        End Property

        Public ReadOnly Property ReferralDurationMonthsColumn() As DataColumn
            Get
                Return Me.columnReferralDurationMonths
            End Get
        End Property

        Public ReadOnly Property ReferralDurationNoOfVisitsColumn() As DataColumn
            Get
                Return Me.columnReferralDurationNoOfVisits
            End Get
        End Property

        Public ReadOnly Property IsCurrentReferralColumn() As DataColumn
            Get
                Return Me.columnIsCurrentReferral
            End Get
        End Property

        Public ReadOnly Property ReferralSourceGUIDColumn() As DataColumn
            Get
                Return Me.columnReferralSourceGUID
            End Get
        End Property

        Public ReadOnly Property ReferralSourceColumn() As DataColumn
            Get
                Return Me.columnReferralSource
            End Get
        End Property

        Public ReadOnly Property EAPReferralNumberColumn() As DataColumn
            Get
                Return Me.columnEAPReferralNumber
            End Get
        End Property

        ''' <summary>
        ''' The used and remaining columns are separate stored values; see the note on
        ''' EAPReferralQtyRemaining in the row class.
        ''' </summary>
        Public ReadOnly Property EAPReferralQtyUsedColumn() As DataColumn
            Get
                Return Me.columnEAPReferralQtyUsed
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyRemainingColumn() As DataColumn
            Get
                Return Me.columnEAPReferralQtyRemaining
            End Get
        End Property

        Public ReadOnly Property ReferralATAPSNoColumn() As DataColumn
            Get
                Return Me.columnReferralATAPSNo
            End Get
        End Property

        Public ReadOnly Property ReferralOrderNoColumn() As DataColumn
            Get
                Return Me.columnReferralOrderNo
            End Get
        End Property

        ''' <summary>
        ''' Each lookup uses the exact name InitClass gave the column. A mismatch would leave that
        ''' field Nothing, and the row properties that use it would then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferralGUID = MyBase.Columns("ReferralGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnClientFirstLastName = MyBase.Columns("ClientFirstLastName")
            Me.columnClientLastFirstName = MyBase.Columns("ClientLastFirstName")
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferrerProviderID = MyBase.Columns("ReferrerProviderID")
            Me.columnReferrerFullName = MyBase.Columns("ReferrerFullName")
            Me.columnReferrerLastFirstName = MyBase.Columns("ReferrerLastFirstName")
            Me.columnReferralDetails = MyBase.Columns("ReferralDetails")
            Me.columnReferralReasonGUID = MyBase.Columns("ReferralReasonGUID")
            Me.columnReferralReason = MyBase.Columns("ReferralReason")
            Me.columnReferralDate = MyBase.Columns("ReferralDate")
            Me.columnReferralDurationMonths = MyBase.Columns("ReferralDurationMonths")
            Me.columnReferralDurationNoOfVisits = MyBase.Columns("ReferralDurationNoOfVisits")
            Me.columnIsCurrentReferral = MyBase.Columns("IsCurrentReferral")
            Me.columnReferralSourceGUID = MyBase.Columns("ReferralSourceGUID")
            Me.columnReferralSource = MyBase.Columns("ReferralSource")
            Me.columnEAPReferralNumber = MyBase.Columns("EAPReferralNumber")
            Me.columnEAPReferralQtyUsed = MyBase.Columns("EAPReferralQtyUsed")
            Me.columnEAPReferralQtyRemaining = MyBase.Columns("EAPReferralQtyRemaining")
            Me.columnReferralATAPSNo = MyBase.Columns("ReferralATAPSNo")
            Me.columnReferralOrderNo = MyBase.Columns("ReferralOrderNo")
        End Sub

        ''' <summary>
        ''' Builds the columns in the order AddReferralRow's ItemArray expects. Every column has no
        ''' expression and allows DBNull, and unlike the appointment table each one is given a
        ''' spaced caption.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferralGUID = New DataColumn("ReferralGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralGUID.Caption = "Referral GUID"
            MyBase.Columns.Add(Me.columnReferralGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnClientFirstLastName = New DataColumn("ClientFirstLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientFirstLastName.Caption = "Client First Last Name"
            MyBase.Columns.Add(Me.columnClientFirstLastName)
            Me.columnClientLastFirstName = New DataColumn("ClientLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnClientLastFirstName.Caption = "Client Last First Name"
            MyBase.Columns.Add(Me.columnClientLastFirstName)
            Me.columnReferrerGUID = New DataColumn("ReferrerGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerGUID.Caption = "Referrer GUID"
            MyBase.Columns.Add(Me.columnReferrerGUID)
            Me.columnReferrerProviderID = New DataColumn("ReferrerProviderID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerProviderID.Caption = "Referrer Provider ID"
            MyBase.Columns.Add(Me.columnReferrerProviderID)
            Me.columnReferrerFullName = New DataColumn("ReferrerFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFullName.Caption = "Referrer Full Name"
            MyBase.Columns.Add(Me.columnReferrerFullName)
            Me.columnReferrerLastFirstName = New DataColumn("ReferrerLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerLastFirstName.Caption = "Referrer Last First Name"
            MyBase.Columns.Add(Me.columnReferrerLastFirstName)
            Me.columnReferralDetails = New DataColumn("ReferralDetails", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralDetails.Caption = "Referral Details"
            MyBase.Columns.Add(Me.columnReferralDetails)
            Me.columnReferralReasonGUID = New DataColumn("ReferralReasonGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralReasonGUID.Caption = "Referral Reason GUID"
            MyBase.Columns.Add(Me.columnReferralReasonGUID)
            Me.columnReferralReason = New DataColumn("ReferralReason", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralReason.Caption = "Referral Reason"
            MyBase.Columns.Add(Me.columnReferralReason)
            ' DateTime column, so a stored date keeps its time part as loaded; the typed getter
            ' returns it as a VB Date.
            Me.columnReferralDate = New DataColumn("ReferralDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnReferralDate.Caption = "Referral Date"
            MyBase.Columns.Add(Me.columnReferralDate)
            Me.columnReferralDurationMonths = New DataColumn("ReferralDurationMonths", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationMonths.Caption = "Referral Duration Months"
            MyBase.Columns.Add(Me.columnReferralDurationMonths)
            Me.columnReferralDurationNoOfVisits = New DataColumn("ReferralDurationNoOfVisits", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationNoOfVisits.Caption = "Referral Duration No Of Visits"
            MyBase.Columns.Add(Me.columnReferralDurationNoOfVisits)
            ' Boolean column, so IsCurrentReferral has three states: True, False and DBNull.
            Me.columnIsCurrentReferral = New DataColumn("IsCurrentReferral", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsCurrentReferral.Caption = "Is Current Referral"
            MyBase.Columns.Add(Me.columnIsCurrentReferral)
            Me.columnReferralSourceGUID = New DataColumn("ReferralSourceGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralSourceGUID.Caption = "Referral Source GUID"
            MyBase.Columns.Add(Me.columnReferralSourceGUID)
            Me.columnReferralSource = New DataColumn("ReferralSource", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralSource.Caption = "Referral Source"
            MyBase.Columns.Add(Me.columnReferralSource)
            Me.columnEAPReferralNumber = New DataColumn("EAPReferralNumber", GetType(System.String), Nothing, MappingType.Element)
            Me.columnEAPReferralNumber.Caption = "EAP Referral Number"
            MyBase.Columns.Add(Me.columnEAPReferralNumber)
            ' No expression links the two EAP counts, so they change independently. For example, a
            ' row loaded with used 3 and remaining 7 that has used set to 4 still reads remaining
            ' 7 until remaining is set separately.
            Me.columnEAPReferralQtyUsed = New DataColumn("EAPReferralQtyUsed", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnEAPReferralQtyUsed.Caption = "EAP Referral Qty Used"
            MyBase.Columns.Add(Me.columnEAPReferralQtyUsed)
            Me.columnEAPReferralQtyRemaining = New DataColumn("EAPReferralQtyRemaining", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnEAPReferralQtyRemaining.Caption = "EAP Referral Qty Remaining"
            MyBase.Columns.Add(Me.columnEAPReferralQtyRemaining)
            Me.columnReferralATAPSNo = New DataColumn("ReferralATAPSNo", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralATAPSNo.Caption = "Referral ATAPS No"
            MyBase.Columns.Add(Me.columnReferralATAPSNo)
            Me.columnReferralOrderNo = New DataColumn("ReferralOrderNo", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralOrderNo.Caption = "Referral Order No"
            MyBase.Columns.Add(Me.columnReferralOrderNo)
        End Sub

        ''' <summary>
        ''' Base RowChanged handlers run first, then the typed event carries the same row and
        ''' action, for example DataRowAction.Change after a property setter edits an added row.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReferralRowChanged(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change takes effect, with the same row and action as the base event.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferralRowChanging(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' Current values of a deleted row cannot be read through DataRow, so handlers here should
        ''' avoid the typed getters.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferralRowDeleted(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires while the row is still readable, so handlers can inspect its typed values before
        ''' the deletion goes through.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferralRowDeleting(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row: for each of the 22 columns there is a property, an IsXNull test and a SetXNull
    ''' method, all reaching the cell through the owning table's column fields.
    ''' </summary>
    Public Class ReferralRow
        Inherits DataRow
        ''' <summary>
        ''' The owning table, cast once so each accessor can reach its column field directly.
        ''' </summary>
        Private tableReferral As ReferralDataTable

        ''' <summary>
        ''' Runs from NewRowFromBuilder, so Me.Table is the ReferralDataTable that is building this
        ''' row.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableReferral = CType(Me.Table, ReferralDataTable)
        End Sub

        ''' <summary>
        ''' With Option Strict Off, CType uses the VB runtime conversion on the Object cell. The
        ''' column is Guid-typed, so the cell holds a Guid or DBNull, and only DBNull fails the
        ''' cast.
        ''' </summary>
        Public Property ReferralGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    ' Wraps the InvalidCastException in a StrongTypingException that names the
                    ' column. Checking IsReferralGUIDNull first avoids it.
                    Throw New StrongTypingException("Cannot get value ReferralGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ReferralGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True exactly in the state where the ReferralGUID getter throws.
        ''' </summary>
        Public Function IsReferralGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralGUIDColumn)
        End Function

        ''' <summary>
        ''' The Guid setter cannot express a missing value, so DBNull is written here instead.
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
        ''' ClientFirstLastName and ClientLastFirstName are independent cells. Setting one leaves
        ''' the other as loaded, so an edit to a client's name must set both.
        ''' </summary>
        Public Property ClientFirstLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ClientFirstLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientFirstLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ClientFirstLastNameColumn) = value
            End Set
        End Property

        Public Function IsClientFirstLastNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ClientFirstLastNameColumn)
        End Function

        Public Sub SetClientFirstLastNameNull()
            Me(Me.tableReferral.ClientFirstLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ClientLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ClientLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ClientLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsClientLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ClientLastFirstNameColumn)
        End Function

        Public Sub SetClientLastFirstNameNull()
            Me(Me.tableReferral.ClientLastFirstNameColumn) = System.Convert.DBNull
        End Sub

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
        ''' ReferrerProviderID is a String column, so any text is kept exactly as stored, with no
        ''' numeric parsing.
        ''' </summary>
        Public Property ReferrerProviderID() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerProviderIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerProviderID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerProviderIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerProviderIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerProviderIDColumn)
        End Function

        Public Sub SetReferrerProviderIDNull()
            Me(Me.tableReferral.ReferrerProviderIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull name throws rather than returning an empty string; test IsReferrerFullNameNull
        ''' before display.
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

        Public Property ReferrerLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerLastFirstNameColumn)
        End Function

        Public Sub SetReferrerLastFirstNameNull()
            Me(Me.tableReferral.ReferrerLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Free text; a DBNull cell throws, like every other getter in this row.
        ''' </summary>
        Public Property ReferralDetails() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralDetailsColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralDetails because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferralDetailsColumn) = value
            End Set
        End Property

        Public Function IsReferralDetailsNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDetailsColumn)
        End Function

        Public Sub SetReferralDetailsNull()
            Me(Me.tableReferral.ReferralDetailsColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ReferralReasonGUID and ReferralReason are stored separately, with no lookup between
        ''' them. Changing the GUID does not update the reason text.
        ''' </summary>
        Public Property ReferralReasonGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralReasonGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralReasonGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ReferralReasonGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferralReasonGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralReasonGUIDColumn)
        End Function

        Public Sub SetReferralReasonGUIDNull()
            Me(Me.tableReferral.ReferralReasonGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferralReason() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralReasonColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralReason because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferralReasonColumn) = value
            End Set
        End Property

        Public Function IsReferralReasonNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralReasonColumn)
        End Function

        Public Sub SetReferralReasonNull()
            Me(Me.tableReferral.ReferralReasonColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date is a value type, so a missing date cannot come back as Nothing. A DBNull cell
        ''' throws instead of yielding a default date.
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

        ''' <summary>
        ''' Use this before reading ReferralDate, for example when filtering rows by date, to skip
        ''' rows without a date.
        ''' </summary>
        Public Function IsReferralDateNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDateColumn)
        End Function

        Public Sub SetReferralDateNull()
            Me(Me.tableReferral.ReferralDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Whole months as stored. A DBNull cell throws rather than reading as 0, so
        ''' IsReferralDurationMonthsNull separates 0 from missing.
        ''' </summary>
        Public Property ReferralDurationMonths() As Integer
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralDurationMonthsColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralDurationMonths because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableReferral.ReferralDurationMonthsColumn) = value
            End Set
        End Property

        Public Function IsReferralDurationMonthsNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralDurationMonthsColumn)
        End Function

        Public Sub SetReferralDurationMonthsNull()
            Me(Me.tableReferral.ReferralDurationMonthsColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Visit count as stored. It is not checked against the EAP counts or the months value.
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

        ''' <summary>
        ''' A DBNull flag throws rather than reading as False, so a missing flag and an explicit
        ''' False stay distinct.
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

        ''' <summary>
        ''' The doubled Is comes from applying the Is&lt;Column&gt;Null pattern to a column already
        ''' named IsCurrentReferral.
        ''' </summary>
        Public Function IsIsCurrentReferralNull() As Boolean
            Return Me.IsNull(Me.tableReferral.IsCurrentReferralColumn)
        End Function

        ''' <summary>
        ''' Puts the flag back in its third state, after which the getter throws until True or False
        ''' is set.
        ''' </summary>
        Public Sub SetIsCurrentReferralNull()
            Me(Me.tableReferral.IsCurrentReferralColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guid of the referral source; it is kept apart from the ReferralSource text and not
        ''' matched against it.
        ''' </summary>
        Public Property ReferralSourceGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralSourceGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralSourceGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ReferralSourceGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferralSourceGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralSourceGUIDColumn)
        End Function

        Public Sub SetReferralSourceGUIDNull()
            Me(Me.tableReferral.ReferralSourceGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferralSource() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralSourceColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralSource because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferralSourceColumn) = value
            End Set
        End Property

        Public Function IsReferralSourceNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralSourceColumn)
        End Function

        Public Sub SetReferralSourceNull()
            Me(Me.tableReferral.ReferralSourceColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored as String, so the value is kept as text and never converted to a number.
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
        ''' Whole-number count as stored. A DBNull cell throws rather than reading as 0.
        ''' </summary>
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
        ''' Read as stored; nothing here recomputes it from EAPReferralQtyUsed. Example: if used is
        ''' set from 3 to 4, this still returns the 7 it held before, so writers that change one
        ''' count must set the other themselves.
        ''' </summary>
        Public Property EAPReferralQtyRemaining() As Integer
            Get
                Try
                    Return CType(Me(Me.tableReferral.EAPReferralQtyRemainingColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value EAPReferralQtyRemaining because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableReferral.EAPReferralQtyRemainingColumn) = value
            End Set
        End Property

        Public Function IsEAPReferralQtyRemainingNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralQtyRemainingColumn)
        End Function

        Public Sub SetEAPReferralQtyRemainingNull()
            Me(Me.tableReferral.EAPReferralQtyRemainingColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String column, so the number is kept as text, including any non-digit characters.
        ''' </summary>
        Public Property ReferralATAPSNo() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralATAPSNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralATAPSNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferralATAPSNoColumn) = value
            End Set
        End Property

        Public Function IsReferralATAPSNoNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralATAPSNoColumn)
        End Function

        Public Sub SetReferralATAPSNoNull()
            Me(Me.tableReferral.ReferralATAPSNoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Order number stored as text. A DBNull cell throws, so check IsReferralOrderNoNull first.
        ''' </summary>
        Public Property ReferralOrderNo() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralOrderNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralOrderNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferralOrderNoColumn) = value
            End Set
        End Property

        Public Function IsReferralOrderNoNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralOrderNoColumn)
        End Function

        ''' <summary>
        ''' Afterwards IsReferralOrderNoNull returns True and the ReferralOrderNo getter throws
        ''' until a new value is set.
        ''' </summary>
        Public Sub SetReferralOrderNoNull()
            Me(Me.tableReferral.ReferralOrderNoColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed referral row events, fixed at construction and exposed
    ''' read-only.
    ''' </summary>
    Public Class ReferralRowChangeEvent
        Inherits EventArgs
        Private eventRow As ReferralRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The action is stored unchanged from the base event's arguments, for example
        ''' DataRowAction.Add when a row is added.
        ''' </summary>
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

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
