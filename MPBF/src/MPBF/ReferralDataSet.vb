' Keeps the Referral table in memory with typed access. Each row is one referral keyed by a GUID;
' it links to a client, referrer and referral reason by GUID and carries dates, durations, a flag,
' reference numbers and EAP usage counts. ReferralDataSet creates and caches one
' ReferralDataTable, which caches its fifteen DataColumn objects, and each ReferralRow caches its
' table and reads and writes through those columns. InitVars re-binds the caches after Clone and
' after any table or relation is removed. A new row gets a fresh GUID key in its constructor; the
' other GUID columns start at Guid.Empty and every remaining column starts as DBNull.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Referral table, filled and saved by the ReferralDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class ReferralDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached table field; SchemaChanged resets it to Nothing once the Referral table is removed
    ''' from Tables.
    ''' </summary>
    Private tableReferral As ReferralDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Referral() As ReferralDataTable
        Get
            Return Me.tableReferral
        End Get
    End Property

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
        Dim cln As ReferralDataSet = CType(MyBase.Clone, ReferralDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by name. With none present the field becomes Nothing and the fifteen column
    ''' fields are left as they were; a plain DataTable of that name makes the cast throw.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableReferral = CType(Me.Tables("Referral"), ReferralDataTable)
        If (Not (Me.tableReferral) Is Nothing) Then
            Me.tableReferral.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals re-run InitVars, since additions cannot make the cached field wrong.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace identify this DataSet in the XML it reads or writes; the table is
    ''' added last.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ReferralDataSet"
        Me.Namespace = "http://www.tempuri.org/Referral"
        Me.tableReferral = New ReferralDataTable()
        Me.Tables.Add(Me.tableReferral)
    End Sub

    ''' <summary>
    ''' Handler signature for the four typed events, whose args hold the row already cast to
    ''' ReferralRow.
    ''' </summary>
    Public Delegate Sub ReferralRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferralRowChangeEvent)

    ''' <summary>
    ''' Typed table. For Each walks Rows, Deleted rows included, and yields ReferralRow objects
    ''' built by NewRowFromBuilder.
    ''' </summary>
    <Serializable()> Public Class ReferralDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column caches, filled by InitClass at construction and by InitVars after cloning; every
        ''' ReferralRow property reads through them.
        ''' </summary>
        Private columnReferralGUID As DataColumn
        Private columnClientGUID As DataColumn
        Private columnReferralDetails As DataColumn
        Private columnReferralDate As DataColumn
        Private columnReferralDurationMonths As DataColumn
        Private columnReferralDurationNoOfVisits As DataColumn
        Private columnIsCurrentReferral As DataColumn
        Private columnEAPReferralNumber As DataColumn
        Private columnEAPReferralQtyUsed As DataColumn
        Private columnReferralATAPSNo As DataColumn
        Private columnReferralOrderNo As DataColumn
        Private columnInsuranceTypeID As DataColumn
        Private columnReferrerGUID As DataColumn
        Private columnReferralReasonGUID As DataColumn
        Private columnEAPReferralQtyRemaining As DataColumn

        ''' <summary>
        ''' Raised after the base class's own row events, wrapping the same row and action.
        ''' </summary>
        Public Event ReferralRowChanged As ReferralRowChangeEventHandler
        Public Event ReferralRowChanging As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleted As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleting As ReferralRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Referral"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Includes Deleted rows, since it is Rows.Count; Browsable(False) keeps it out of property
        ''' grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is a position in Rows, not a key; a position outside 0 to Count - 1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralRow
            Get
                Return CType(Me.Rows(index), ReferralRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base copies the schema, without rows, into an instance from CreateInstance. InitVars
        ''' then binds all fifteen column fields to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReferralDataTable = CType(MyBase.Clone, ReferralDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Makes Clone and Copy return a ReferralDataTable rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ReferralDataTable()
        End Function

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

        Public ReadOnly Property ReferralDetailsColumn() As DataColumn
            Get
                Return Me.columnReferralDetails
            End Get
        End Property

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

        Public ReadOnly Property EAPReferralNumberColumn() As DataColumn
            Get
                Return Me.columnEAPReferralNumber
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyUsedColumn() As DataColumn
            Get
                Return Me.columnEAPReferralQtyUsed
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

        Public ReadOnly Property InsuranceTypeIDColumn() As DataColumn
            Get
                Return Me.columnInsuranceTypeID
            End Get
        End Property

        Public ReadOnly Property ReferrerGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerGUID
            End Get
        End Property

        Public ReadOnly Property ReferralReasonGUIDColumn() As DataColumn
            Get
                Return Me.columnReferralReasonGUID
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyRemainingColumn() As DataColumn
            Get
                Return Me.columnEAPReferralQtyRemaining
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add checks the ReferralGUID key, so a second row with an existing key throws a
        ''' ConstraintException.
        ''' </summary>
        Public Overloads Sub AddReferralRow(ByVal row As ReferralRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The detached row already holds a new ReferralGUID and Guid.Empty in the three other GUID
        ''' columns; every other column is DBNull.
        ''' </summary>
        Public Function NewReferralRow() As ReferralRow
            Return CType(Me.NewRow(), ReferralRow)
        End Function

        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted, so nothing is left for a later
        ''' save to delete.
        ''' </summary>
        Public Sub RemoveReferralRow(ByVal row As ReferralRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Looks the GUID up in the primary-key index; returns Nothing when no referral has that
        ''' GUID.
        ''' </summary>
        Public Function FindByReferralGUID(ByVal referralGUID As System.Guid) As ReferralRow
            Return CType(Me.Rows.Find(New Object() {referralGUID}), ReferralRow)
        End Function

        ''' <summary>
        ''' Rows created by NewRow, loading or merging all pass through here, and so through the
        ''' constructor that assigns a fresh key.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferralRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferralRow)
        End Function

        ''' <summary>
        ''' Rebinds by column name, so renaming a column in InitClass also needs the name changed
        ''' here; a column not found leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferralGUID = MyBase.Columns("ReferralGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnReferralDetails = MyBase.Columns("ReferralDetails")
            Me.columnReferralDate = MyBase.Columns("ReferralDate")
            Me.columnReferralDurationMonths = MyBase.Columns("ReferralDurationMonths")
            Me.columnReferralDurationNoOfVisits = MyBase.Columns("ReferralDurationNoOfVisits")
            Me.columnIsCurrentReferral = MyBase.Columns("IsCurrentReferral")
            Me.columnEAPReferralNumber = MyBase.Columns("EAPReferralNumber")
            Me.columnEAPReferralQtyUsed = MyBase.Columns("EAPReferralQtyUsed")
            Me.columnReferralATAPSNo = MyBase.Columns("ReferralATAPSNo")
            Me.columnReferralOrderNo = MyBase.Columns("ReferralOrderNo")
            Me.columnInsuranceTypeID = MyBase.Columns("InsuranceTypeID")
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferralReasonGUID = MyBase.Columns("ReferralReasonGUID")
            Me.columnEAPReferralQtyRemaining = MyBase.Columns("EAPReferralQtyRemaining")
        End Sub

        ''' <summary>
        ''' The order of the adds sets each column's ordinal in Columns, and ReferralGUID is made
        ''' the primary key last; ReferralGUID is the only column that refuses DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferralGUID = New DataColumn("ReferralGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralGUID.AllowDBNull = False
            Me.columnReferralGUID.Unique = True
            ' The row constructor replaces this default with NewGuid, so a new row keeps
            ' Guid.Empty only if a caller assigns it.
            Me.columnReferralGUID.DefaultValue = System.Guid.Empty
            Me.columnReferralGUID.Caption = "Referral GUID"
            Me.Columns.Add(Me.columnReferralGUID)
            ' No relation or foreign-key constraint is defined in this DataSet, so ClientGUID
            ' accepts any GUID; it starts at Guid.Empty rather than DBNull.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.DefaultValue = System.Guid.Empty
            Me.columnClientGUID.Caption = "Client GUID"
            Me.Columns.Add(Me.columnClientGUID)
            ' No MaxLength is set, so details of any length are accepted, unlike the 50-character
            ' string columns further on.
            Me.columnReferralDetails = New DataColumn("ReferralDetails", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralDetails.Caption = "Referral Details"
            Me.Columns.Add(Me.columnReferralDetails)
            ' No default: a new referral has DBNull here, and ReferralDate throws until a date is
            ' assigned.
            Me.columnReferralDate = New DataColumn("ReferralDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnReferralDate.Caption = "Referral Date"
            Me.Columns.Add(Me.columnReferralDate)
            ' Months and visit counts are independent integers with no range check here; zero or
            ' negative values are stored as given.
            Me.columnReferralDurationMonths = New DataColumn("ReferralDurationMonths", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationMonths.Caption = "Referral Duration Months"
            Me.Columns.Add(Me.columnReferralDurationMonths)
            Me.columnReferralDurationNoOfVisits = New DataColumn("ReferralDurationNoOfVisits", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationNoOfVisits.Caption = "Referral Duration No Of Visits"
            Me.Columns.Add(Me.columnReferralDurationNoOfVisits)
            ' Boolean with no default, so a new row is neither True nor False but DBNull.
            Me.columnIsCurrentReferral = New DataColumn("IsCurrentReferral", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsCurrentReferral.Caption = "Is Current Referral"
            Me.Columns.Add(Me.columnIsCurrentReferral)
            ' A value longer than 50 characters is rejected with an exception when assigned.
            Me.columnEAPReferralNumber = New DataColumn("EAPReferralNumber", GetType(System.String), Nothing, MappingType.Element)
            Me.columnEAPReferralNumber.Caption = "EAP Referral Number"
            Me.columnEAPReferralNumber.MaxLength = 50
            Me.Columns.Add(Me.columnEAPReferralNumber)
            ' Stored independently of EAPReferralQtyRemaining; no expression column or handler
            ' here keeps the two in step.
            Me.columnEAPReferralQtyUsed = New DataColumn("EAPReferralQtyUsed", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnEAPReferralQtyUsed.Caption = "EAP Referral Qty Used"
            Me.Columns.Add(Me.columnEAPReferralQtyUsed)
            Me.columnReferralATAPSNo = New DataColumn("ReferralATAPSNo", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralATAPSNo.Caption = "Referral ATAPS No"
            Me.columnReferralATAPSNo.MaxLength = 50
            Me.Columns.Add(Me.columnReferralATAPSNo)
            Me.columnReferralOrderNo = New DataColumn("ReferralOrderNo", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralOrderNo.Caption = "Referral Order No"
            Me.columnReferralOrderNo.MaxLength = 50
            Me.Columns.Add(Me.columnReferralOrderNo)
            ' A plain integer with no relation to any other table in this DataSet.
            Me.columnInsuranceTypeID = New DataColumn("InsuranceTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnInsuranceTypeID.Caption = "Insurance Type ID"
            Me.Columns.Add(Me.columnInsuranceTypeID)
            ' Referrer and reason GUIDs behave like ClientGUID: unconstrained, and Guid.Empty
            ' rather than DBNull on a new row.
            Me.columnReferrerGUID = New DataColumn("ReferrerGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerGUID.DefaultValue = System.Guid.Empty
            Me.columnReferrerGUID.Caption = "Referrer GUID"
            Me.Columns.Add(Me.columnReferrerGUID)
            Me.columnReferralReasonGUID = New DataColumn("ReferralReasonGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralReasonGUID.DefaultValue = System.Guid.Empty
            Me.columnReferralReasonGUID.Caption = "Referral Reason GUID"
            Me.Columns.Add(Me.columnReferralReasonGUID)
            ' A plain stored count: e.g. setting EAPReferralQtyUsed from 2 to 3 leaves this value
            ' as it was unless the caller changes it too.
            Me.columnEAPReferralQtyRemaining = New DataColumn("EAPReferralQtyRemaining", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnEAPReferralQtyRemaining.Caption = "EAP Referral Qty Remaining"
            Me.Columns.Add(Me.columnEAPReferralQtyRemaining)
            ' Setting the primary key also builds the index that FindByReferralGUID searches.
            Me.PrimaryKey = New DataColumn() {Me.columnReferralGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs before the typed event.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReferralRowChanged(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferralRowChanging(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferralRowDeleted(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, so handlers still see its current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferralRowDeleting(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row; each property goes through the owning table's cached columns.
    ''' </summary>
    Public Class ReferralRow
        Inherits DataRow
        Private tableReferral As ReferralDataTable

        ''' <summary>
        ''' Called only by the table's NewRowFromBuilder; the cast expects a ReferralDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableReferral = CType(Me.Table, ReferralDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.ReferralGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' No DBNull guard: the key refuses nulls and the constructor always sets it.
        ''' </summary>
        Public Property ReferralGUID() As System.Guid
            Get
                Return CType(Me(Me.tableReferral.ReferralGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ReferralGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferralGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralGUIDColumn)
        End Function

        ''' <summary>
        ''' Because the default is Guid.Empty, this returns Guid.Empty on a new row. It throws
        ''' StrongTypingException only after SetClientGUIDNull or a loaded null.
        ''' </summary>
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
        ''' Throws StrongTypingException while the value is DBNull, which is the state of every new
        ''' row, so test IsReferralDetailsNull first.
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
        ''' Returns the stored Date as it is; on a new row it throws until a date is set.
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
        ''' An Integer cannot hold DBNull, so the failed cast becomes a StrongTypingException: e.g.
        ''' a fresh row throws, and after ReferralDurationMonths = 6 it returns 6.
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
        ''' Same rule as the months value; neither property is checked against the other.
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
        ''' Reading a new row throws instead of returning False; IsIsCurrentReferralNull tells the
        ''' unset state apart.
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
        ''' True while no value has been stored, which separates unset from False.
        ''' </summary>
        Public Function IsIsCurrentReferralNull() As Boolean
            Return Me.IsNull(Me.tableReferral.IsCurrentReferralColumn)
        End Function

        Public Sub SetIsCurrentReferralNull()
            Me(Me.tableReferral.IsCurrentReferralColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reading throws while the value is DBNull; assignments over 50 characters throw in the
        ''' setter.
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
        ''' Changing this value does not touch EAPReferralQtyRemaining.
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
        ''' Same null rule as the other string properties: check IsReferralATAPSNoNull before
        ''' reading.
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

        Public Sub SetReferralOrderNoNull()
            Me(Me.tableReferral.ReferralOrderNoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull on new rows, and reading it in that state throws StrongTypingException.
        ''' </summary>
        Public Property InsuranceTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableReferral.InsuranceTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value InsuranceTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableReferral.InsuranceTypeIDColumn) = value
            End Set
        End Property

        Public Function IsInsuranceTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.InsuranceTypeIDColumn)
        End Function

        Public Sub SetInsuranceTypeIDNull()
            Me(Me.tableReferral.InsuranceTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns Guid.Empty on a new row rather than throwing, since the column defaults to it.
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
        ''' Same as ReferrerGUID: Guid.Empty until assigned, and it throws only after
        ''' SetReferralReasonGUIDNull or a loaded null.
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

        ''' <summary>
        ''' An independent stored integer; nothing here derives it from EAPReferralQtyUsed.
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

        ''' <summary>
        ''' After this the getter throws and IsEAPReferralQtyRemainingNull returns True.
        ''' </summary>
        Public Sub SetEAPReferralQtyRemainingNull()
            Me(Me.tableReferral.EAPReferralQtyRemainingColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Args for the typed events; Action is the DataRowAction the base event reported.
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

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
