' Holds one flat typed table of referral rows. Each row carries the referral's own values, the
' referrer's name, contact and address values, and the referral reason, all as separate columns.
' The dataset creates the table in InitClass and caches it; InitVars re-binds that cache by table
' name after Clone and after a table or relation is removed. The nested table creates thirty-five
' columns, caches each DataColumn, and builds its rows as ReferralRow objects through
' NewRowFromBuilder. Row properties read and write through the cached columns and turn DBNull into
' StrongTypingException, while the table re-raises each base row event as a typed event.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Referral table, filled by the InvoicePrint1DataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePrint1DataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached Referral table returned by the Referral property. It is set in InitClass, refreshed
    ''' by InitVars, and becomes Nothing once the table is removed from Tables.
    ''' </summary>
    Private tableReferral As ReferralDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents through this read-only
    ''' property instead of assigning a new table to it.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Referral() As ReferralDataTable
        Get
            Return Me.tableReferral
        End Get
    End Property

    ''' <summary>
    ''' The schema is built between BeginInit and EndInit, so the table is created and added while
    ''' the dataset is still marked as initializing.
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

    ''' <summary>
    ''' DataSet.Clone copies structure but no rows, so the clone's Referral table is empty. The
    ''' result is typed as DataSet, so callers cast it back to InvoicePrint1DataSet to use the typed
    ''' property.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePrint1DataSet = CType(MyBase.Clone, InvoicePrint1DataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by the name Referral. A missing table leaves the field Nothing, and a
    ''' table of that name that is not a ReferralDataTable makes the cast throw
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableReferral = CType(Me.Tables("Referral"), ReferralDataTable)
        ' Column caching runs only when the table exists, so after a removal the Referral property
        ' returns Nothing instead of this method failing.
        If (Not (Me.tableReferral) Is Nothing) Then
            Me.tableReferral.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Handles changes to both Tables and Relations, and only the Remove action matters. Example:
    ''' removing any relation re-runs InitVars, which finds the same Referral table and re-caches
    ''' its columns, so the typed properties keep working.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSet writes DataSetName and Namespace into XML and expects them when reading it back, so
    ''' changing either changes the XML shape. The one table is then created and added.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "InvoicePrint1DataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePrint1"
        Me.tableReferral = New ReferralDataTable()
        Me.Tables.Add(Me.tableReferral)
    End Sub

    ''' <summary>
    ''' Handler type for the four typed referral events; the argument exposes the ReferralRow and
    ''' the action.
    ''' </summary>
    Public Delegate Sub ReferralRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferralRowChangeEvent)

    ''' <summary>
    ''' No primary key or relation is defined on this table. ReferralGUID, ClientGUID and
    ''' ReferrerGUID are therefore plain values, and duplicate rows are not rejected.
    ''' </summary>
    <Serializable()> Public Class ReferralDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' These fields are set by InitClass on construction and re-read by InitVars after a clone.
        ''' Each Column property and every ReferralRow accessor goes through them.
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
        Private columnReferrerGUID As DataColumn
        Private columnReferralReasonGUID As DataColumn
        Private columnReferrerTitleDescription As DataColumn
        Private columnReferrerFirstName As DataColumn
        Private columnReferrerLastName As DataColumn
        Private columnReferrerOrganisation As DataColumn
        Private columnReferrerCreated As DataColumn
        Private columnReferrerPhone1 As DataColumn
        Private columnReferrerPhone2 As DataColumn
        Private columnReferrerFax As DataColumn
        Private columnReferrerAddressLine1 As DataColumn
        Private columnReferrerAddressLine2 As DataColumn
        Private columnReferrerPostcodeGUID As DataColumn
        Private columnReferrerProviderID As DataColumn
        Private columnReferralReasonAbbreviation As DataColumn
        Private columnReferralReason As DataColumn
        Private columnReferrerSuburb As DataColumn
        Private columnReferrerStateID As DataColumn
        Private columnReferrerPostcode As DataColumn
        Private columnReferrerStateRegion As DataColumn
        Private columnReferrerEmail As DataColumn
        Private columnReferrerFullName As DataColumn
        Private columnEAPReferralQtyRemaining As DataColumn
        Private columnReferrerFullNameAndTitle As DataColumn

        ''' <summary>
        ''' Raised from the On* overrides after the base DataTable event, carrying the row already
        ''' cast to ReferralRow.
        ''' </summary>
        Public Event ReferralRowChanged As ReferralRowChangeEventHandler
        Public Event ReferralRowChanging As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleted As ReferralRowChangeEventHandler
        Public Event ReferralRowDeleting As ReferralRowChangeEventHandler

        ''' <summary>
        ''' The table name is set to Referral before the columns are built, and the dataset's
        ''' InitVars depends on exactly that name when it looks the table up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Referral"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property grids by Browsable(False). The value is Rows.Count, which still
        ''' counts rows marked Deleted until AcceptChanges removes them.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer: table(i) returns row i cast to ReferralRow. An index outside 0 to Count
        ''' - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralRow
            Get
                Return CType(Me.Rows(index), ReferralRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns the base rows enumerator, so For Each over the table yields each row, typed as
        ''' Object, in collection order.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone makes the new table through CreateInstance and copies the column schema
        ''' but not the rows. InitVars then points the cached fields at the columns the clone holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReferralDataTable = CType(MyBase.Clone, ReferralDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Ensures that base operations which create a table of the same kind, such as Clone,
        ''' produce a ReferralDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ReferralDataTable()
        End Function

        ''' <summary>
        ''' The Column properties hand out the cached DataColumn objects. The row class indexes by
        ''' column object, so no name lookup happens on each read or write.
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

        Public ReadOnly Property ReferrerTitleDescriptionColumn() As DataColumn
            Get
                Return Me.columnReferrerTitleDescription
            End Get
        End Property

        Public ReadOnly Property ReferrerFirstNameColumn() As DataColumn
            Get
                Return Me.columnReferrerFirstName
            End Get
        End Property

        Public ReadOnly Property ReferrerLastNameColumn() As DataColumn
            Get
                Return Me.columnReferrerLastName
            End Get
        End Property

        Public ReadOnly Property ReferrerOrganisationColumn() As DataColumn
            Get
                Return Me.columnReferrerOrganisation
            End Get
        End Property

        Public ReadOnly Property ReferrerCreatedColumn() As DataColumn
            Get
                Return Me.columnReferrerCreated
            End Get
        End Property

        Public ReadOnly Property ReferrerPhone1Column() As DataColumn
            Get
                Return Me.columnReferrerPhone1
            End Get
        End Property

        Public ReadOnly Property ReferrerPhone2Column() As DataColumn
            Get
                Return Me.columnReferrerPhone2
            End Get
        End Property

        Public ReadOnly Property ReferrerFaxColumn() As DataColumn
            Get
                Return Me.columnReferrerFax
            End Get
        End Property

        Public ReadOnly Property ReferrerAddressLine1Column() As DataColumn
            Get
                Return Me.columnReferrerAddressLine1
            End Get
        End Property

        Public ReadOnly Property ReferrerAddressLine2Column() As DataColumn
            Get
                Return Me.columnReferrerAddressLine2
            End Get
        End Property

        Public ReadOnly Property ReferrerPostcodeGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerPostcodeGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerProviderIDColumn() As DataColumn
            Get
                Return Me.columnReferrerProviderID
            End Get
        End Property

        Public ReadOnly Property ReferralReasonAbbreviationColumn() As DataColumn
            Get
                Return Me.columnReferralReasonAbbreviation
            End Get
        End Property

        Public ReadOnly Property ReferralReasonColumn() As DataColumn
            Get
                Return Me.columnReferralReason
            End Get
        End Property

        Public ReadOnly Property ReferrerSuburbColumn() As DataColumn
            Get
                Return Me.columnReferrerSuburb
            End Get
        End Property

        Public ReadOnly Property ReferrerStateIDColumn() As DataColumn
            Get
                Return Me.columnReferrerStateID
            End Get
        End Property

        Public ReadOnly Property ReferrerPostcodeColumn() As DataColumn
            Get
                Return Me.columnReferrerPostcode
            End Get
        End Property

        Public ReadOnly Property ReferrerStateRegionColumn() As DataColumn
            Get
                Return Me.columnReferrerStateRegion
            End Get
        End Property

        Public ReadOnly Property ReferrerEmailColumn() As DataColumn
            Get
                Return Me.columnReferrerEmail
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameColumn() As DataColumn
            Get
                Return Me.columnReferrerFullName
            End Get
        End Property

        Public ReadOnly Property EAPReferralQtyRemainingColumn() As DataColumn
            Get
                Return Me.columnEAPReferralQtyRemaining
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameAndTitleColumn() As DataColumn
            Get
                Return Me.columnReferrerFullNameAndTitle
            End Get
        End Property

        ''' <summary>
        ''' Accepts a row made by NewReferralRow on this table. The base collection throws if the
        ''' row already belongs to this table or to another one.
        ''' </summary>
        Public Overloads Sub AddReferralRow(ByVal row As ReferralRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The cast succeeds because NewRow is routed through NewRowFromBuilder. The new row is
        ''' detached, and all thirty-five columns hold DBNull until set.
        ''' </summary>
        Public Function NewReferralRow() As ReferralRow
            Return CType(Me.NewRow(), ReferralRow)
        End Function

        ''' <summary>
        ''' Removes the row from Rows entirely instead of marking it Deleted, so no pending delete
        ''' is left for an adapter's Update.
        ''' </summary>
        Public Sub RemoveReferralRow(ByVal row As ReferralRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row created for this table, by NewRow or while rows are loaded into it, is a
        ''' ReferralRow; the casts in Item, NewReferralRow and the event overrides rely on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferralRow(builder)
        End Function

        ''' <summary>
        ''' Reports ReferralRow as the row class to the base table, which uses it for arrays of its
        ''' rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferralRow)
        End Function

        ''' <summary>
        ''' Each field is re-read by column name, so a column renamed in InitClass must be renamed
        ''' here too. Otherwise its field becomes Nothing and the matching accessors fail.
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
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferralReasonGUID = MyBase.Columns("ReferralReasonGUID")
            Me.columnReferrerTitleDescription = MyBase.Columns("ReferrerTitleDescription")
            Me.columnReferrerFirstName = MyBase.Columns("ReferrerFirstName")
            Me.columnReferrerLastName = MyBase.Columns("ReferrerLastName")
            Me.columnReferrerOrganisation = MyBase.Columns("ReferrerOrganisation")
            Me.columnReferrerCreated = MyBase.Columns("ReferrerCreated")
            Me.columnReferrerPhone1 = MyBase.Columns("ReferrerPhone1")
            Me.columnReferrerPhone2 = MyBase.Columns("ReferrerPhone2")
            Me.columnReferrerFax = MyBase.Columns("ReferrerFax")
            Me.columnReferrerAddressLine1 = MyBase.Columns("ReferrerAddressLine1")
            Me.columnReferrerAddressLine2 = MyBase.Columns("ReferrerAddressLine2")
            Me.columnReferrerPostcodeGUID = MyBase.Columns("ReferrerPostcodeGUID")
            Me.columnReferrerProviderID = MyBase.Columns("ReferrerProviderID")
            Me.columnReferralReasonAbbreviation = MyBase.Columns("ReferralReasonAbbreviation")
            Me.columnReferralReason = MyBase.Columns("ReferralReason")
            Me.columnReferrerSuburb = MyBase.Columns("ReferrerSuburb")
            Me.columnReferrerStateID = MyBase.Columns("ReferrerStateID")
            Me.columnReferrerPostcode = MyBase.Columns("ReferrerPostcode")
            Me.columnReferrerStateRegion = MyBase.Columns("ReferrerStateRegion")
            Me.columnReferrerEmail = MyBase.Columns("ReferrerEmail")
            Me.columnReferrerFullName = MyBase.Columns("ReferrerFullName")
            Me.columnEAPReferralQtyRemaining = MyBase.Columns("EAPReferralQtyRemaining")
            Me.columnReferrerFullNameAndTitle = MyBase.Columns("ReferrerFullNameAndTitle")
        End Sub

        ''' <summary>
        ''' Creates the thirty-five columns in order. None sets AllowDBNull to False or a default
        ''' value, so a new row starts with DBNull everywhere. The expression argument is Nothing
        ''' throughout, so no column is computed from others.
        ''' </summary>
        Private Sub InitClass()
            ' ReferralGUID, ClientGUID, ReferrerGUID, ReferralReasonGUID and ReferrerPostcodeGUID
            ' are Guid columns with no key, relation or uniqueness rule among them.
            Me.columnReferralGUID = New DataColumn("ReferralGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralGUID.Caption = "Referral GUID"
            Me.Columns.Add(Me.columnReferralGUID)
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            Me.Columns.Add(Me.columnClientGUID)
            Me.columnReferralDetails = New DataColumn("ReferralDetails", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralDetails.Caption = "Referral Details"
            Me.Columns.Add(Me.columnReferralDetails)
            ' ReferralDate and ReferrerCreated are DateTime columns, and the table applies no
            ' range check to either.
            Me.columnReferralDate = New DataColumn("ReferralDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnReferralDate.Caption = "Referral Date"
            Me.Columns.Add(Me.columnReferralDate)
            ' The two duration columns are independent Int32 values. Nothing here relates months
            ' to visits or rejects negative numbers.
            Me.columnReferralDurationMonths = New DataColumn("ReferralDurationMonths", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationMonths.Caption = "Referral Duration Months"
            Me.Columns.Add(Me.columnReferralDurationMonths)
            Me.columnReferralDurationNoOfVisits = New DataColumn("ReferralDurationNoOfVisits", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferralDurationNoOfVisits.Caption = "Referral Duration No Of Visits"
            Me.Columns.Add(Me.columnReferralDurationNoOfVisits)
            ' A Boolean column that may also be DBNull, so a row holds True, False or no value;
            ' IsIsCurrentReferralNull tells the third case apart.
            Me.columnIsCurrentReferral = New DataColumn("IsCurrentReferral", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnIsCurrentReferral.Caption = "Is Current Referral"
            Me.Columns.Add(Me.columnIsCurrentReferral)
            ' EAPReferralNumber, ReferralATAPSNo and ReferralOrderNo are the only columns given
            ' MaxLength, each 50, and a 51-character value is rejected on assignment. The other
            ' string columns have no length limit set here.
            Me.columnEAPReferralNumber = New DataColumn("EAPReferralNumber", GetType(System.String), Nothing, MappingType.Element)
            Me.columnEAPReferralNumber.Caption = "EAP Referral Number"
            Me.columnEAPReferralNumber.MaxLength = 50
            Me.Columns.Add(Me.columnEAPReferralNumber)
            ' EAPReferralQtyUsed is stored as given. No expression ties it to
            ' EAPReferralQtyRemaining, so updating one leaves the other unchanged.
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
            Me.columnReferrerGUID = New DataColumn("ReferrerGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerGUID.Caption = "Referrer GUID"
            Me.Columns.Add(Me.columnReferrerGUID)
            Me.columnReferralReasonGUID = New DataColumn("ReferralReasonGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralReasonGUID.Caption = "Referral Reason GUID"
            Me.Columns.Add(Me.columnReferralReasonGUID)
            Me.columnReferrerTitleDescription = New DataColumn("ReferrerTitleDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerTitleDescription.Caption = "Referrer Title Description"
            Me.Columns.Add(Me.columnReferrerTitleDescription)
            Me.columnReferrerFirstName = New DataColumn("ReferrerFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFirstName.Caption = "Referrer First Name"
            Me.Columns.Add(Me.columnReferrerFirstName)
            Me.columnReferrerLastName = New DataColumn("ReferrerLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerLastName.Caption = "Referrer Last Name"
            Me.Columns.Add(Me.columnReferrerLastName)
            Me.columnReferrerOrganisation = New DataColumn("ReferrerOrganisation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerOrganisation.Caption = "Referrer Organisation"
            Me.Columns.Add(Me.columnReferrerOrganisation)
            Me.columnReferrerCreated = New DataColumn("ReferrerCreated", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnReferrerCreated.Caption = "Referrer Created"
            Me.Columns.Add(Me.columnReferrerCreated)
            Me.columnReferrerPhone1 = New DataColumn("ReferrerPhone1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerPhone1.Caption = "Referrer Phone1"
            Me.Columns.Add(Me.columnReferrerPhone1)
            Me.columnReferrerPhone2 = New DataColumn("ReferrerPhone2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerPhone2.Caption = "Referrer Phone2"
            Me.Columns.Add(Me.columnReferrerPhone2)
            Me.columnReferrerFax = New DataColumn("ReferrerFax", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFax.Caption = "Referrer Fax"
            Me.Columns.Add(Me.columnReferrerFax)
            Me.columnReferrerAddressLine1 = New DataColumn("ReferrerAddressLine1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerAddressLine1.Caption = "Referrer Address Line1"
            Me.Columns.Add(Me.columnReferrerAddressLine1)
            Me.columnReferrerAddressLine2 = New DataColumn("ReferrerAddressLine2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerAddressLine2.Caption = "Referrer Address Line2"
            Me.Columns.Add(Me.columnReferrerAddressLine2)
            Me.columnReferrerPostcodeGUID = New DataColumn("ReferrerPostcodeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerPostcodeGUID.Caption = "Referrer Postcode GUID"
            Me.Columns.Add(Me.columnReferrerPostcodeGUID)
            ' ReferrerProviderID is a String column, unlike the Int32 ReferrerStateID, so its
            ' value is kept as text exactly as assigned.
            Me.columnReferrerProviderID = New DataColumn("ReferrerProviderID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerProviderID.Caption = "Referrer Provider ID"
            Me.Columns.Add(Me.columnReferrerProviderID)
            Me.columnReferralReasonAbbreviation = New DataColumn("ReferralReasonAbbreviation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralReasonAbbreviation.Caption = "Referral Reason Abbreviation"
            Me.Columns.Add(Me.columnReferralReasonAbbreviation)
            Me.columnReferralReason = New DataColumn("ReferralReason", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralReason.Caption = "Referral Reason"
            Me.Columns.Add(Me.columnReferralReason)
            Me.columnReferrerSuburb = New DataColumn("ReferrerSuburb", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerSuburb.Caption = "Referrer Suburb"
            Me.Columns.Add(Me.columnReferrerSuburb)
            ' ReferrerStateID is Int32 while ReferrerStateRegion is text; the schema keeps both
            ' without linking them.
            Me.columnReferrerStateID = New DataColumn("ReferrerStateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferrerStateID.Caption = "Referrer State ID"
            Me.Columns.Add(Me.columnReferrerStateID)
            Me.columnReferrerPostcode = New DataColumn("ReferrerPostcode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerPostcode.Caption = "Referrer Postcode"
            Me.Columns.Add(Me.columnReferrerPostcode)
            Me.columnReferrerStateRegion = New DataColumn("ReferrerStateRegion", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerStateRegion.Caption = "Referrer State Region"
            Me.Columns.Add(Me.columnReferrerStateRegion)
            Me.columnReferrerEmail = New DataColumn("ReferrerEmail", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerEmail.Caption = "Referrer Email"
            Me.Columns.Add(Me.columnReferrerEmail)
            ' ReferrerFullName is a stored column with no expression. Changing ReferrerFirstName
            ' or ReferrerLastName leaves ReferrerFullName holding whatever was last loaded or
            ' assigned to it.
            Me.columnReferrerFullName = New DataColumn("ReferrerFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFullName.Caption = "Referrer Full Name"
            Me.Columns.Add(Me.columnReferrerFullName)
            ' EAPReferralQtyRemaining is likewise stored, not computed. Example: a row loaded with
            ' used 2 and remaining 8 still holds 8 after used is set to 3.
            Me.columnEAPReferralQtyRemaining = New DataColumn("EAPReferralQtyRemaining", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnEAPReferralQtyRemaining.Caption = "EAP Referral Qty Remaining"
            Me.Columns.Add(Me.columnEAPReferralQtyRemaining)
            ' ReferrerFullNameAndTitle is also a plain stored string, separate from
            ' ReferrerTitleDescription and the name columns.
            Me.columnReferrerFullNameAndTitle = New DataColumn("ReferrerFullNameAndTitle", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFullNameAndTitle.Caption = "Referrer Full Name And Title"
            Me.Columns.Add(Me.columnReferrerFullNameAndTitle)
        End Sub

        ''' <summary>
        ''' Base processing runs first, so untyped RowChanged handlers see the change before
        ''' ReferralRowChanged is raised.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReferralRowChanged(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' If a handler of the base RowChanging event throws, the exception leaves before the typed
        ''' event is raised and the proposed change is not applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferralRowChanging(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised once the row is marked Deleted, when its current values can no longer be read
        ''' through the typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferralRowDeleted(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, so typed handlers can still read its values
        ''' here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferralRowDeleting(Me, New ReferralRowChangeEvent(CType(e.Row, ReferralRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' The constructor is Friend, so rows come only from the table's NewRowFromBuilder.
    ''' </summary>
    Public Class ReferralRow
        Inherits DataRow
        ''' <summary>
        ''' The table reference is cast once in the constructor, and every property uses it to reach
        ''' its cached column.
        ''' </summary>
        Private tableReferral As ReferralDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableReferral = CType(Me.Table, ReferralDataTable)
        End Sub

        ''' <summary>
        ''' Every typed getter follows the same path: the stored value is cast to the property type.
        ''' When the column holds DBNull, the cast throws InvalidCastException, which is rethrown as
        ''' StrongTypingException naming the column; check the matching Is...Null first for columns
        ''' that may be empty.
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
                ' Assigning writes through the DataRow indexer, so row-change events fire and the
                ' row's state changes as for any edit.
                Me(Me.tableReferral.ReferralGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True when this row's current ReferralGUID is DBNull, as on a new row before it is set.
        ''' </summary>
        Public Function IsReferralGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralGUIDColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull rather than any Guid, so the next read of ReferralGUID throws until a
        ''' value is assigned.
        ''' </summary>
        Public Sub SetReferralGUIDNull()
            Me(Me.tableReferral.ReferralGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ClientGUID is read like any other Guid column; nothing in this table links it to another
        ''' table.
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

        Public Property ReferralDetails() As String
            Get
                Try
                    ' A DBNull ReferralDetails does not convert to String, so the getter throws
                    ' rather than returning Nothing.
                    Return CType(Me(Me.tableReferral.ReferralDetailsColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralDetails because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' No MaxLength is set on this column, so text of any length is stored.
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
        ''' Returns a DateTime. An empty ReferralDate throws StrongTypingException, so read
        ''' IsReferralDateNull before formatting it.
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
            ' After this, IsReferralDateNull returns True and the getter throws until a new date
            ' is assigned.
            Me(Me.tableReferral.ReferralDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 getter: DBNull throws, so a zero month count and an unset one are told apart only
        ''' through IsReferralDurationMonthsNull.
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
        ''' Read on its own; the table never compares it with ReferralDurationMonths.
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
        ''' Throws on DBNull instead of returning False. The null test below is named Is plus the
        ''' column name IsCurrentReferral plus Null, hence the doubled Is.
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
                ' Assigning True or False replaces DBNull, after which IsIsCurrentReferralNull
                ' returns False.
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
        ''' The column's MaxLength of 50 applies when this setter assigns a value.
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
        ''' Read independently of EAPReferralQtyRemaining, so a caller needing both must check each
        ''' for DBNull.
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

        ''' <summary>
        ''' True when the used count is DBNull, a state the Integer getter cannot return.
        ''' </summary>
        Public Function IsEAPReferralQtyUsedNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralQtyUsedColumn)
        End Function

        Public Sub SetEAPReferralQtyUsedNull()
            Me(Me.tableReferral.EAPReferralQtyUsedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Limited to 50 characters by the column; a longer value throws on assignment.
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
        ''' Same 50-character limit as ReferralATAPSNo.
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

        Public Sub SetReferralOrderNoNull()
            Me(Me.tableReferral.ReferralOrderNoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ReferrerGUID and the referrer detail columns that follow sit side by side in the row;
        ''' the table does not look the details up from the GUID.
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
        ''' ReferralReasonGUID sits beside the ReferralReason and ReferralReasonAbbreviation text,
        ''' and changing the GUID leaves that text as it was.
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

        Public Property ReferrerTitleDescription() As String
            Get
                Try
                    ' The title text reads like any other string column and throws on DBNull.
                    Return CType(Me(Me.tableReferral.ReferrerTitleDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerTitleDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerTitleDescriptionColumn) = value
            End Set
        End Property

        Public Function IsReferrerTitleDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerTitleDescriptionColumn)
        End Function

        Public Sub SetReferrerTitleDescriptionNull()
            Me(Me.tableReferral.ReferrerTitleDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' First and last name are read separately; the combined ReferrerFullName is stored rather
        ''' than derived from them.
        ''' </summary>
        Public Property ReferrerFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerFirstNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerFirstNameColumn)
        End Function

        Public Sub SetReferrerFirstNameNull()
            Me(Me.tableReferral.ReferrerFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerLastNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerLastNameNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerLastNameColumn)
        End Function

        Public Sub SetReferrerLastNameNull()
            Me(Me.tableReferral.ReferrerLastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The organisation may be DBNull independently of the name columns.
        ''' </summary>
        Public Property ReferrerOrganisation() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerOrganisationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerOrganisation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerOrganisationColumn) = value
            End Set
        End Property

        Public Function IsReferrerOrganisationNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerOrganisationColumn)
        End Function

        Public Sub SetReferrerOrganisationNull()
            Me(Me.tableReferral.ReferrerOrganisationColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ReferrerCreated is a DateTime held per row; a DBNull value throws on read.
        ''' </summary>
        Public Property ReferrerCreated() As Date
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerCreatedColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerCreated because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableReferral.ReferrerCreatedColumn) = value
            End Set
        End Property

        Public Function IsReferrerCreatedNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerCreatedColumn)
        End Function

        Public Sub SetReferrerCreatedNull()
            Me(Me.tableReferral.ReferrerCreatedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Phone1, Phone2 and Fax have no MaxLength in this table, so numbers of any length are
        ''' stored.
        ''' </summary>
        Public Property ReferrerPhone1() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerPhone1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPhone1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerPhone1Column) = value
            End Set
        End Property

        Public Function IsReferrerPhone1Null() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerPhone1Column)
        End Function

        Public Sub SetReferrerPhone1Null()
            Me(Me.tableReferral.ReferrerPhone1Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerPhone2() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerPhone2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPhone2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerPhone2Column) = value
            End Set
        End Property

        Public Function IsReferrerPhone2Null() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerPhone2Column)
        End Function

        Public Sub SetReferrerPhone2Null()
            Me(Me.tableReferral.ReferrerPhone2Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerFax() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerFaxColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFax because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerFaxColumn) = value
            End Set
        End Property

        Public Function IsReferrerFaxNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerFaxColumn)
        End Function

        Public Sub SetReferrerFaxNull()
            Me(Me.tableReferral.ReferrerFaxColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Neither referrer address line has a length limit in this table.
        ''' </summary>
        Public Property ReferrerAddressLine1() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerAddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerAddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerAddressLine1Column) = value
            End Set
        End Property

        Public Function IsReferrerAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerAddressLine1Column)
        End Function

        Public Sub SetReferrerAddressLine1Null()
            Me(Me.tableReferral.ReferrerAddressLine1Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerAddressLine2() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerAddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerAddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerAddressLine2Column) = value
            End Set
        End Property

        Public Function IsReferrerAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerAddressLine2Column)
        End Function

        Public Sub SetReferrerAddressLine2Null()
            Me(Me.tableReferral.ReferrerAddressLine2Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guid getter: test IsReferrerPostcodeGUIDNull before reading, since a DBNull value throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property ReferrerPostcodeGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerPostcodeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferral.ReferrerPostcodeGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerPostcodeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerPostcodeGUIDColumn)
        End Function

        Public Sub SetReferrerPostcodeGUIDNull()
            Me(Me.tableReferral.ReferrerPostcodeGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns the stored text as is; no numeric conversion is attempted.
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
        ''' The abbreviation and the full reason text are separate columns, and either can be DBNull
        ''' while the other holds a value.
        ''' </summary>
        Public Property ReferralReasonAbbreviation() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferralReasonAbbreviationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralReasonAbbreviation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferralReasonAbbreviationColumn) = value
            End Set
        End Property

        Public Function IsReferralReasonAbbreviationNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferralReasonAbbreviationColumn)
        End Function

        Public Sub SetReferralReasonAbbreviationNull()
            Me(Me.tableReferral.ReferralReasonAbbreviationColumn) = System.Convert.DBNull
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
        ''' The suburb, postcode and state region text are stored independently of
        ''' ReferrerPostcodeGUID and ReferrerStateID.
        ''' </summary>
        Public Property ReferrerSuburb() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerSuburbColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerSuburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerSuburbColumn) = value
            End Set
        End Property

        Public Function IsReferrerSuburbNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerSuburbColumn)
        End Function

        Public Sub SetReferrerSuburbNull()
            Me(Me.tableReferral.ReferrerSuburbColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 getter; DBNull throws rather than yielding 0.
        ''' </summary>
        Public Property ReferrerStateID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerStateIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerStateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableReferral.ReferrerStateIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerStateIDNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerStateIDColumn)
        End Function

        Public Sub SetReferrerStateIDNull()
            Me(Me.tableReferral.ReferrerStateIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerPostcode() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerPostcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPostcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerPostcodeColumn) = value
            End Set
        End Property

        Public Function IsReferrerPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerPostcodeColumn)
        End Function

        Public Sub SetReferrerPostcodeNull()
            Me(Me.tableReferral.ReferrerPostcodeColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerStateRegion() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerStateRegionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerStateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerStateRegionColumn) = value
            End Set
        End Property

        Public Function IsReferrerStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerStateRegionColumn)
        End Function

        Public Sub SetReferrerStateRegionNull()
            Me(Me.tableReferral.ReferrerStateRegionColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerEmail() As String
            Get
                Try
                    ' No format check is made on the email text.
                    Return CType(Me(Me.tableReferral.ReferrerEmailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerEmail because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerEmailColumn) = value
            End Set
        End Property

        Public Function IsReferrerEmailNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerEmailColumn)
        End Function

        Public Sub SetReferrerEmailNull()
            Me(Me.tableReferral.ReferrerEmailColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerFullName() As String
            Get
                Try
                    ' Returns the stored full name; it is not rebuilt from first and last name on
                    ' read.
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
        ''' Reads the stored remaining count, which no other column's change updates.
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

        ''' <summary>
        ''' Check this before reading EAPReferralQtyRemaining, whose getter throws on DBNull.
        ''' </summary>
        Public Function IsEAPReferralQtyRemainingNull() As Boolean
            Return Me.IsNull(Me.tableReferral.EAPReferralQtyRemainingColumn)
        End Function

        ''' <summary>
        ''' Clears only the remaining count; EAPReferralQtyUsed keeps its value.
        ''' </summary>
        Public Sub SetEAPReferralQtyRemainingNull()
            Me(Me.tableReferral.EAPReferralQtyRemainingColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored text read as is; it is not composed from the title and name columns.
        ''' </summary>
        Public Property ReferrerFullNameAndTitle() As String
            Get
                Try
                    Return CType(Me(Me.tableReferral.ReferrerFullNameAndTitleColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFullNameAndTitle because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferral.ReferrerFullNameAndTitleColumn) = value
            End Set
        End Property

        Public Function IsReferrerFullNameAndTitleNull() As Boolean
            Return Me.IsNull(Me.tableReferral.ReferrerFullNameAndTitleColumn)
        End Function

        Public Sub SetReferrerFullNameAndTitleNull()
            Me(Me.tableReferral.ReferrerFullNameAndTitleColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed referral events, holding the typed row and the DataRowAction the
    ''' base table reported.
    ''' </summary>
    Public Class ReferralRowChangeEvent
        Inherits EventArgs
        Private eventRow As ReferralRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Keeps both arguments as given. The table passes the row cast to ReferralRow and e.Action
        ''' unchanged.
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
