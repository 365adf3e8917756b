' Defines a strongly typed DataSet holding one table of referrers keyed by a Guid, with 29 columns
' of names, contact details, identifiers, a flag, related Guids and descriptive text. The DataSet
' constructor builds the table, and the table's InitClass creates every column with its type,
' length limit and default before setting the primary key. NewRow goes through NewRowFromBuilder,
' so each row is a ReferrersRow with a fresh Guid. Every typed row property reads and writes
' through a column field cached on the table, so InitVars must re-bind those fields by name after
' cloning. The table re-raises the four standard row events as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Referrers table, filled and saved by the ReferrersDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class ReferrersDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table in Tables, returned directly by the Referrers property.
    ''' InitVars keeps it in step with the collection after cloning or a removal.
    ''' </summary>
    Private tableReferrers As ReferrersDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Referrers() As ReferrersDataTable
        Get
            Return Me.tableReferrers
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
        Dim cln As ReferrersDataSet = CType(MyBase.Clone, ReferrersDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' If the Referrers table was removed, the lookup yields Nothing, the property then returns
    ''' Nothing and no column re-binding happens. If a table of another class carries the name, the
    ''' CType throws InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableReferrers = CType(Me.Tables("Referrers"), ReferrersDataTable)
        If (Not (Me.tableReferrers) Is Nothing) Then
            Me.tableReferrers.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Reacts to removals from either the table collection or the relation collection. Additions
    ''' leave the cached field alone, so a table added later under the name Referrers is not picked
    ''' up until something is removed or the DataSet is cloned.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "ReferrersDataSet"
        ' These names set the root element and the XML namespace that WriteXml and GetXml emit for
        ' this DataSet.
        Me.Namespace = "http://www.tempuri.org/Referrers"
        Me.tableReferrers = New ReferrersDataTable()
        Me.Tables.Add(Me.tableReferrers)
    End Sub

    Public Delegate Sub ReferrersRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferrersRowChangeEvent)

    <Serializable()> Public Class ReferrersDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One cached DataColumn per schema column. The ...Column properties and every row accessor
        ''' go through these fields instead of looking columns up by name on each access.
        ''' </summary>
        Private columnReferrerGUID As DataColumn
        Private columnReferrerCreated As DataColumn
        Private columnReferrerFirstName As DataColumn
        Private columnReferrerLastName As DataColumn
        Private columnReferrerOrganisation As DataColumn
        Private columnReferrerPhone1 As DataColumn
        Private columnReferrerPhone2 As DataColumn
        Private columnReferrerFax As DataColumn
        Private columnReferrerAddressLine1 As DataColumn
        Private columnReferrerAddressLine2 As DataColumn
        Private columnReferrerProviderID As DataColumn
        Private columnReferrerEmail As DataColumn
        Private columnArgusEmailAddress As DataColumn
        Private columnReferrerSecureMessagingProvider As DataColumn
        Private columnReferralNetUserID As DataColumn
        Private columnMedicalObjectsUserID As DataColumn
        Private columnReferrerInactive As DataColumn
        Private columnReferralSourceGUID As DataColumn
        Private columnReferrerTitleGUID As DataColumn
        Private columnReferrerPostcodeGUID As DataColumn
        Private columnReferrerATAPSCode As DataColumn
        Private columnReferrerTitleDescription As DataColumn
        Private columnReferrerSuburb As DataColumn
        Private columnReferrerPostcode As DataColumn
        Private columnReferrerStateID As DataColumn
        Private columnReferrerStateRegion As DataColumn
        Private columnReferrerFullNameAndTitle As DataColumn
        Private columnReferrerLastFirstName As DataColumn
        Private columnReferrerFullName As DataColumn

        Public Event ReferrersRowChanged As ReferrersRowChangeEventHandler
        Public Event ReferrersRowChanging As ReferrersRowChangeEventHandler
        Public Event ReferrersRowDeleted As ReferrersRowChangeEventHandler
        Public Event ReferrersRowDeleting As ReferrersRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Referrers"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Rows.Count includes rows marked Deleted, which remain until AcceptChanges. Reading a
        ''' field of such a row through the typed properties throws DeletedRowInaccessibleException.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index runs from 0 to Count - 1, and the base collection throws
        ''' IndexOutOfRangeException outside that range. Deleted rows are included in the numbering.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferrersRow
            Get
                Return CType(Me.Rows(index), ReferrersRow)
            End Get
        End Property

        ''' <summary>
        ''' The enumerator comes straight from Rows, so it yields the typed rows as Object values
        ''' and includes rows in the Deleted state.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The clone carries the schema but no rows. InitVars re-reads the column fields by name so
        ''' they point at the clone's own columns rather than at another table's.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReferrersDataTable = CType(MyBase.Clone, ReferrersDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Base Clone and Copy call this to create the target table, which is why a clone is a
        ''' ReferrersDataTable and can be cast back.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ReferrersDataTable()
        End Function

        Public ReadOnly Property ReferrerGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerCreatedColumn() As DataColumn
            Get
                Return Me.columnReferrerCreated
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

        Public ReadOnly Property ReferrerProviderIDColumn() As DataColumn
            Get
                Return Me.columnReferrerProviderID
            End Get
        End Property

        Public ReadOnly Property ReferrerEmailColumn() As DataColumn
            Get
                Return Me.columnReferrerEmail
            End Get
        End Property

        Public ReadOnly Property ArgusEmailAddressColumn() As DataColumn
            Get
                Return Me.columnArgusEmailAddress
            End Get
        End Property

        Public ReadOnly Property ReferrerSecureMessagingProviderColumn() As DataColumn
            Get
                Return Me.columnReferrerSecureMessagingProvider
            End Get
        End Property

        Public ReadOnly Property ReferralNetUserIDColumn() As DataColumn
            Get
                Return Me.columnReferralNetUserID
            End Get
        End Property

        Public ReadOnly Property MedicalObjectsUserIDColumn() As DataColumn
            Get
                Return Me.columnMedicalObjectsUserID
            End Get
        End Property

        Public ReadOnly Property ReferrerInactiveColumn() As DataColumn
            Get
                Return Me.columnReferrerInactive
            End Get
        End Property

        Public ReadOnly Property ReferralSourceGUIDColumn() As DataColumn
            Get
                Return Me.columnReferralSourceGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerTitleGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerTitleGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerPostcodeGUIDColumn() As DataColumn
            Get
                Return Me.columnReferrerPostcodeGUID
            End Get
        End Property

        Public ReadOnly Property ReferrerATAPSCodeColumn() As DataColumn
            Get
                Return Me.columnReferrerATAPSCode
            End Get
        End Property

        Public ReadOnly Property ReferrerTitleDescriptionColumn() As DataColumn
            Get
                Return Me.columnReferrerTitleDescription
            End Get
        End Property

        Public ReadOnly Property ReferrerSuburbColumn() As DataColumn
            Get
                Return Me.columnReferrerSuburb
            End Get
        End Property

        Public ReadOnly Property ReferrerPostcodeColumn() As DataColumn
            Get
                Return Me.columnReferrerPostcode
            End Get
        End Property

        Public ReadOnly Property ReferrerStateIDColumn() As DataColumn
            Get
                Return Me.columnReferrerStateID
            End Get
        End Property

        Public ReadOnly Property ReferrerStateRegionColumn() As DataColumn
            Get
                Return Me.columnReferrerStateRegion
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameAndTitleColumn() As DataColumn
            Get
                Return Me.columnReferrerFullNameAndTitle
            End Get
        End Property

        Public ReadOnly Property ReferrerLastFirstNameColumn() As DataColumn
            Get
                Return Me.columnReferrerLastFirstName
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameColumn() As DataColumn
            Get
                Return Me.columnReferrerFullName
            End Get
        End Property

        ''' <summary>
        ''' The row must be a detached row created by this table's NewReferrersRow. Adding it runs
        ''' the constraints, so a ReferrerGUID already present throws ConstraintException and a row
        ''' belonging to another table throws ArgumentException. On success the row becomes Added
        ''' and the typed changing and changed events fire with action Add.
        ''' </summary>
        Public Overloads Sub AddReferrersRow(ByVal row As ReferrersRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row holding a fresh Guid key, "1" in ReferrerSecureMessagingProvider
        ''' and Guid.Empty in the three other Guid columns. Every other column is DBNull, so
        ''' ReferrerFirstName, for example, throws StrongTypingException until it is set, while
        ''' ReferralSourceGUID reads back Guid.Empty.
        ''' </summary>
        Public Function NewReferrersRow() As ReferrersRow
            Return CType(Me.NewRow(), ReferrersRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so a later adapter
        ''' update finds no Deleted row to turn into a delete. The row's Delete method, by contrast,
        ''' marks it so an update can act on it.
        ''' </summary>
        Public Sub RemoveReferrersRow(ByVal row As ReferrersRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Find searches the primary key index set in InitClass. An unknown Guid returns Nothing,
        ''' which CType passes through unchanged.
        ''' </summary>
        Public Function FindByReferrerGUID(ByVal referrerGUID As System.Guid) As ReferrersRow
            Return CType(Me.Rows.Find(New Object() {referrerGUID}), ReferrersRow)
        End Function

        ''' <summary>
        ''' The base class calls this whenever it materialises a row, so every row the table creates
        ''' is a ReferrersRow and the row constructor runs for each.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferrersRow(builder)
        End Function

        ''' <summary>
        ''' Lets the base class build arrays of this row type, so results such as Select can be cast
        ''' to ReferrersRow().
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferrersRow)
        End Function

        ''' <summary>
        ''' Re-binds all 29 column fields by name. A column missing from a copied schema leaves its
        ''' field Nothing, and the matching row property then fails when used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferrerGUID = MyBase.Columns("ReferrerGUID")
            Me.columnReferrerCreated = MyBase.Columns("ReferrerCreated")
            Me.columnReferrerFirstName = MyBase.Columns("ReferrerFirstName")
            Me.columnReferrerLastName = MyBase.Columns("ReferrerLastName")
            Me.columnReferrerOrganisation = MyBase.Columns("ReferrerOrganisation")
            Me.columnReferrerPhone1 = MyBase.Columns("ReferrerPhone1")
            Me.columnReferrerPhone2 = MyBase.Columns("ReferrerPhone2")
            Me.columnReferrerFax = MyBase.Columns("ReferrerFax")
            Me.columnReferrerAddressLine1 = MyBase.Columns("ReferrerAddressLine1")
            Me.columnReferrerAddressLine2 = MyBase.Columns("ReferrerAddressLine2")
            Me.columnReferrerProviderID = MyBase.Columns("ReferrerProviderID")
            Me.columnReferrerEmail = MyBase.Columns("ReferrerEmail")
            Me.columnArgusEmailAddress = MyBase.Columns("ArgusEmailAddress")
            Me.columnReferrerSecureMessagingProvider = MyBase.Columns("ReferrerSecureMessagingProvider")
            Me.columnReferralNetUserID = MyBase.Columns("ReferralNetUserID")
            Me.columnMedicalObjectsUserID = MyBase.Columns("MedicalObjectsUserID")
            Me.columnReferrerInactive = MyBase.Columns("ReferrerInactive")
            Me.columnReferralSourceGUID = MyBase.Columns("ReferralSourceGUID")
            Me.columnReferrerTitleGUID = MyBase.Columns("ReferrerTitleGUID")
            Me.columnReferrerPostcodeGUID = MyBase.Columns("ReferrerPostcodeGUID")
            Me.columnReferrerATAPSCode = MyBase.Columns("ReferrerATAPSCode")
            Me.columnReferrerTitleDescription = MyBase.Columns("ReferrerTitleDescription")
            Me.columnReferrerSuburb = MyBase.Columns("ReferrerSuburb")
            Me.columnReferrerPostcode = MyBase.Columns("ReferrerPostcode")
            Me.columnReferrerStateID = MyBase.Columns("ReferrerStateID")
            Me.columnReferrerStateRegion = MyBase.Columns("ReferrerStateRegion")
            Me.columnReferrerFullNameAndTitle = MyBase.Columns("ReferrerFullNameAndTitle")
            Me.columnReferrerLastFirstName = MyBase.Columns("ReferrerLastFirstName")
            Me.columnReferrerFullName = MyBase.Columns("ReferrerFullName")
        End Sub

        ''' <summary>
        ''' The order of Columns.Add fixes each column's ordinal and its position in XML output.
        ''' Only ReferrerGUID is set to reject DBNull and to be unique; every other column keeps the
        ''' nullable, non-unique DataColumn defaults, and five columns in all receive a
        ''' DefaultValue.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferrerGUID = New DataColumn("ReferrerGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerGUID.AllowDBNull = False
            Me.columnReferrerGUID.Unique = True
            Me.columnReferrerGUID.DefaultValue = System.Guid.Empty
            Me.columnReferrerGUID.Caption = "Referrer GUID"
            Me.Columns.Add(Me.columnReferrerGUID)
            ' No default is set, so a new row holds DBNull here and reading ReferrerCreated throws
            ' until a date is assigned.
            Me.columnReferrerCreated = New DataColumn("ReferrerCreated", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnReferrerCreated.Caption = "Referrer Created"
            Me.Columns.Add(Me.columnReferrerCreated)
            ' String columns with MaxLength reject longer values on assignment: a first name of 51
            ' characters throws ArgumentException, while 50 is accepted.
            Me.columnReferrerFirstName = New DataColumn("ReferrerFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFirstName.Caption = "Referrer First Name"
            Me.columnReferrerFirstName.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerFirstName)
            Me.columnReferrerLastName = New DataColumn("ReferrerLastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerLastName.Caption = "Referrer Last Name"
            Me.columnReferrerLastName.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerLastName)
            ' Organisation and both address lines allow 100 characters, twice the limit of the
            ' name, phone and fax columns.
            Me.columnReferrerOrganisation = New DataColumn("ReferrerOrganisation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerOrganisation.Caption = "Referrer Organisation"
            Me.columnReferrerOrganisation.MaxLength = 100
            Me.Columns.Add(Me.columnReferrerOrganisation)
            Me.columnReferrerPhone1 = New DataColumn("ReferrerPhone1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerPhone1.Caption = "Referrer Phone1"
            Me.columnReferrerPhone1.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerPhone1)
            Me.columnReferrerPhone2 = New DataColumn("ReferrerPhone2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerPhone2.Caption = "Referrer Phone2"
            Me.columnReferrerPhone2.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerPhone2)
            Me.columnReferrerFax = New DataColumn("ReferrerFax", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFax.Caption = "Referrer Fax"
            Me.columnReferrerFax.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerFax)
            Me.columnReferrerAddressLine1 = New DataColumn("ReferrerAddressLine1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerAddressLine1.Caption = "Referrer Address Line1"
            Me.columnReferrerAddressLine1.MaxLength = 100
            Me.Columns.Add(Me.columnReferrerAddressLine1)
            Me.columnReferrerAddressLine2 = New DataColumn("ReferrerAddressLine2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerAddressLine2.Caption = "Referrer Address Line2"
            Me.columnReferrerAddressLine2.MaxLength = 100
            Me.Columns.Add(Me.columnReferrerAddressLine2)
            ' The provider identifier is stored as text with a 50-character limit, so values such
            ' as leading zeros are kept exactly as entered.
            Me.columnReferrerProviderID = New DataColumn("ReferrerProviderID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerProviderID.Caption = "Referrer Provider ID"
            Me.columnReferrerProviderID.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerProviderID)
            Me.columnReferrerEmail = New DataColumn("ReferrerEmail", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerEmail.Caption = "Referrer Email"
            Me.columnReferrerEmail.MaxLength = 50
            Me.Columns.Add(Me.columnReferrerEmail)
            Me.columnArgusEmailAddress = New DataColumn("ArgusEmailAddress", GetType(System.String), Nothing, MappingType.Element)
            Me.columnArgusEmailAddress.Caption = "Argus Email Address"
            Me.columnArgusEmailAddress.MaxLength = 50
            Me.Columns.Add(Me.columnArgusEmailAddress)
            ' A length of 1 limits this column to a single-character code. Because the column type
            ' is String, its default is the string "1", not a number.
            Me.columnReferrerSecureMessagingProvider = New DataColumn("ReferrerSecureMessagingProvider", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerSecureMessagingProvider.Caption = "Referrer Secure Messaging Provider"
            Me.columnReferrerSecureMessagingProvider.MaxLength = 1
            ' A new referrer starts as Unknown/None (SecureMessagingProvider.U), the provider Send Securely's recipient screen reads on every row.
            Me.columnReferrerSecureMessagingProvider.DefaultValue = "1"
            Me.Columns.Add(Me.columnReferrerSecureMessagingProvider)
            Me.columnReferralNetUserID = New DataColumn("ReferralNetUserID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralNetUserID.Caption = "Referral Net User ID"
            Me.columnReferralNetUserID.MaxLength = 100
            Me.Columns.Add(Me.columnReferralNetUserID)
            Me.columnMedicalObjectsUserID = New DataColumn("MedicalObjectsUserID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMedicalObjectsUserID.Caption = "Medical Objects User ID"
            Me.columnMedicalObjectsUserID.MaxLength = 50
            Me.Columns.Add(Me.columnMedicalObjectsUserID)
            ' Boolean with no default, so a new row is neither active nor inactive until set.
            ' Reading ReferrerInactive on it throws StrongTypingException, so callers test
            ' IsReferrerInactiveNull first.
            Me.columnReferrerInactive = New DataColumn("ReferrerInactive", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnReferrerInactive.Caption = "Referrer Inactive"
            Me.Columns.Add(Me.columnReferrerInactive)
            ' InitClass adds no relation, so this Guid is not checked against any referral source
            ' row in memory. Guid.Empty is stored like any other value.
            Me.columnReferralSourceGUID = New DataColumn("ReferralSourceGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferralSourceGUID.DefaultValue = System.Guid.Empty
            Me.columnReferralSourceGUID.Caption = "Referral Source GUID"
            Me.Columns.Add(Me.columnReferralSourceGUID)
            ' Same pattern as ReferralSourceGUID: a defaulted Guid, so the title and postcode Guid
            ' getters return Guid.Empty on a new row and throw only after the column is set to
            ' DBNull.
            Me.columnReferrerTitleGUID = New DataColumn("ReferrerTitleGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerTitleGUID.DefaultValue = System.Guid.Empty
            Me.columnReferrerTitleGUID.Caption = "Referrer Title GUID"
            Me.Columns.Add(Me.columnReferrerTitleGUID)
            Me.columnReferrerPostcodeGUID = New DataColumn("ReferrerPostcodeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnReferrerPostcodeGUID.DefaultValue = System.Guid.Empty
            Me.columnReferrerPostcodeGUID.Caption = "Referrer Postcode GUID"
            Me.Columns.Add(Me.columnReferrerPostcodeGUID)
            ' This column and the string columns after it set no MaxLength, so the DataColumn
            ' default of -1 applies and values of any length are accepted.
            Me.columnReferrerATAPSCode = New DataColumn("ReferrerATAPSCode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerATAPSCode.Caption = "Referrer ATAPS Code"
            Me.Columns.Add(Me.columnReferrerATAPSCode)
            Me.columnReferrerTitleDescription = New DataColumn("ReferrerTitleDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerTitleDescription.Caption = "Referrer Title Description"
            Me.Columns.Add(Me.columnReferrerTitleDescription)
            Me.columnReferrerSuburb = New DataColumn("ReferrerSuburb", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerSuburb.Caption = "Referrer Suburb"
            Me.Columns.Add(Me.columnReferrerSuburb)
            Me.columnReferrerPostcode = New DataColumn("ReferrerPostcode", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerPostcode.Caption = "Referrer Postcode"
            Me.Columns.Add(Me.columnReferrerPostcode)
            ' Int32 with no default, so a new row holds DBNull here until a state ID is assigned.
            Me.columnReferrerStateID = New DataColumn("ReferrerStateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnReferrerStateID.Caption = "Referrer State ID"
            Me.Columns.Add(Me.columnReferrerStateID)
            Me.columnReferrerStateRegion = New DataColumn("ReferrerStateRegion", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerStateRegion.Caption = "Referrer State Region"
            Me.Columns.Add(Me.columnReferrerStateRegion)
            ' This column and the two after it pass Nothing as the expression, so they are
            ' ordinary stored columns. Nothing in the table derives them from the first, last or
            ' title columns; they hold whatever was loaded or assigned.
            Me.columnReferrerFullNameAndTitle = New DataColumn("ReferrerFullNameAndTitle", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFullNameAndTitle.Caption = "Referrer Full Name And Title"
            Me.Columns.Add(Me.columnReferrerFullNameAndTitle)
            Me.columnReferrerLastFirstName = New DataColumn("ReferrerLastFirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerLastFirstName.Caption = "Referrer Last First Name"
            Me.Columns.Add(Me.columnReferrerLastFirstName)
            Me.columnReferrerFullName = New DataColumn("ReferrerFullName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferrerFullName.Caption = "Referrer Full Name"
            Me.Columns.Add(Me.columnReferrerFullName)
            ' The key makes ReferrerGUID the index used by FindByReferrerGUID. Together with
            ' Unique and AllowDBNull = False, it rejects both duplicate and missing keys.
            Me.PrimaryKey = New DataColumn() {Me.columnReferrerGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so ordinary RowChanged subscribers see the change before
        ''' ReferrersRowChanged fires. The CType succeeds because this table builds its rows through
        ''' NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReferrersRowChanged(Me, New ReferrersRowChangeEvent(CType(e.Row, ReferrersRow), e.Action))
        End Sub

        ''' <summary>
        ''' Changing fires before the change is applied, so a handler that throws here stops the add
        ''' or edit from taking effect.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferrersRowChanging(Me, New ReferrersRowChangeEvent(CType(e.Row, ReferrersRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferrersRowDeleted(Me, New ReferrersRowChangeEvent(CType(e.Row, ReferrersRow), e.Action))
        End Sub

        ''' <summary>
        ''' Deleting fires while the row's values can still be read. By the time Deleted fires, the
        ''' row is marked Deleted and its current values can no longer be read through the typed
        ''' properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferrersRowDeleting(Me, New ReferrersRowChangeEvent(CType(e.Row, ReferrersRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row: each column has a property whose getter casts the stored value, and the nullable
    ''' columns also get Is...Null and Set...Null helpers.
    ''' </summary>
    Public Class ReferrersRow
        Inherits DataRow
        ''' <summary>
        ''' The row's owning table, cached once so every accessor can reach the column objects
        ''' without casting Table each time.
        ''' </summary>
        Private tableReferrers As ReferrersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Must be assigned before the ReferrerGUID setter below, which reads its column
            ' through this field. In the reverse order that setter would throw
            ' NullReferenceException.
            Me.tableReferrers = CType(Me.Table, ReferrersDataTable)
            ' Every new row gets its own key; values loaded into the row replace it.
            Me.ReferrerGUID = System.Guid.NewGuid()
        End Sub

        Public Property ReferrerGUID() As System.Guid
            Get
                ' The getter has no DBNull handling because the key column rejects DBNull and the
                ' constructor fills it for new rows.
                Return CType(Me(Me.tableReferrers.ReferrerGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferrerGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' For a row accepted into the table this reports False, since the key column rejects
        ''' DBNull.
        ''' </summary>
        Public Function IsReferrerGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerGUIDColumn)
        End Function

        Public Property ReferrerCreated() As Date
            Get
                Try
                    ' CType of DBNull to Date raises InvalidCastException, which becomes
                    ' StrongTypingException naming the column, with the original kept as
                    ' InnerException. Every nullable getter below uses the same translation.
                    Return CType(Me(Me.tableReferrers.ReferrerCreatedColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerCreated because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableReferrers.ReferrerCreatedColumn) = value
            End Set
        End Property

        Public Function IsReferrerCreatedNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerCreatedColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull, which is allowed because this column keeps the default AllowDBNull =
        ''' True, unlike ReferrerGUID.
        ''' </summary>
        Public Sub SetReferrerCreatedNull()
            Me(Me.tableReferrers.ReferrerCreatedColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerFirstName() As String
            Get
                Try
                    ' A DBNull first name throws rather than returning Nothing or an empty string,
                    ' so display code must call IsReferrerFirstNameNull before reading.
                    Return CType(Me(Me.tableReferrers.ReferrerFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assignment goes through the column's MaxLength check, so a 60-character value
                ' throws ArgumentException.
                Me(Me.tableReferrers.ReferrerFirstNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerFirstNameColumn)
        End Function

        Public Sub SetReferrerFirstNameNull()
            Me(Me.tableReferrers.ReferrerFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerLastName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerLastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerLastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Shares the 50-character limit of the first name. Both are stored apart from the
                ' full-name columns, which are not recomputed when either changes.
                Me(Me.tableReferrers.ReferrerLastNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerLastNameNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerLastNameColumn)
        End Function

        Public Sub SetReferrerLastNameNull()
            Me(Me.tableReferrers.ReferrerLastNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerOrganisation() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerOrganisationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerOrganisation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Accepts up to 100 characters; 101 throws ArgumentException from the column's
                ' MaxLength check.
                Me(Me.tableReferrers.ReferrerOrganisationColumn) = value
            End Set
        End Property

        Public Function IsReferrerOrganisationNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerOrganisationColumn)
        End Function

        Public Sub SetReferrerOrganisationNull()
            Me(Me.tableReferrers.ReferrerOrganisationColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerPhone1() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerPhone1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPhone1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Phone numbers are free text up to 50 characters, and the table enforces no
                ' format.
                Me(Me.tableReferrers.ReferrerPhone1Column) = value
            End Set
        End Property

        Public Function IsReferrerPhone1Null() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerPhone1Column)
        End Function

        Public Sub SetReferrerPhone1Null()
            Me(Me.tableReferrers.ReferrerPhone1Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerPhone2() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerPhone2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPhone2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerPhone2Column) = value
            End Set
        End Property

        Public Function IsReferrerPhone2Null() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerPhone2Column)
        End Function

        Public Sub SetReferrerPhone2Null()
            Me(Me.tableReferrers.ReferrerPhone2Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerFax() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerFaxColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFax because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerFaxColumn) = value
            End Set
        End Property

        Public Function IsReferrerFaxNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerFaxColumn)
        End Function

        Public Sub SetReferrerFaxNull()
            Me(Me.tableReferrers.ReferrerFaxColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerAddressLine1() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerAddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerAddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Each address line takes up to 100 characters. Suburb and postcode live in
                ' separate unlimited columns further down.
                Me(Me.tableReferrers.ReferrerAddressLine1Column) = value
            End Set
        End Property

        Public Function IsReferrerAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerAddressLine1Column)
        End Function

        Public Sub SetReferrerAddressLine1Null()
            Me(Me.tableReferrers.ReferrerAddressLine1Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerAddressLine2() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerAddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerAddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerAddressLine2Column) = value
            End Set
        End Property

        Public Function IsReferrerAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerAddressLine2Column)
        End Function

        Public Sub SetReferrerAddressLine2Null()
            Me(Me.tableReferrers.ReferrerAddressLine2Column) = System.Convert.DBNull
        End Sub

        Public Property ReferrerProviderID() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerProviderIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerProviderID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Stores the identifier as text, so it is compared and sorted as a string rather
                ' than a number.
                Me(Me.tableReferrers.ReferrerProviderIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerProviderIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerProviderIDColumn)
        End Function

        Public Sub SetReferrerProviderIDNull()
            Me(Me.tableReferrers.ReferrerProviderIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerEmail() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerEmailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerEmail because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Only length is checked: any string of 50 characters or fewer is stored, whether
                ' or not it looks like an address.
                Me(Me.tableReferrers.ReferrerEmailColumn) = value
            End Set
        End Property

        Public Function IsReferrerEmailNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerEmailColumn)
        End Function

        Public Sub SetReferrerEmailNull()
            Me(Me.tableReferrers.ReferrerEmailColumn) = System.Convert.DBNull
        End Sub

        Public Property ArgusEmailAddress() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ArgusEmailAddressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ArgusEmailAddress because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ArgusEmailAddressColumn) = value
            End Set
        End Property

        Public Function IsArgusEmailAddressNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ArgusEmailAddressColumn)
        End Function

        Public Sub SetArgusEmailAddressNull()
            Me(Me.tableReferrers.ArgusEmailAddressColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerSecureMessagingProvider() As String
            Get
                Try
                    ' A new row reads "1" here from the column default. This getter throws only
                    ' after SetReferrerSecureMessagingProviderNull or a DBNull load.
                    Return CType(Me(Me.tableReferrers.ReferrerSecureMessagingProviderColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerSecureMessagingProvider because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' A two-character value such as "12" exceeds the length of 1 and throws
                ' ArgumentException, while an empty string is accepted.
                Me(Me.tableReferrers.ReferrerSecureMessagingProviderColumn) = value
            End Set
        End Property

        Public Function IsReferrerSecureMessagingProviderNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerSecureMessagingProviderColumn)
        End Function

        ''' <summary>
        ''' Clearing replaces the "1" default with DBNull, after which the getter throws
        ''' StrongTypingException.
        ''' </summary>
        Public Sub SetReferrerSecureMessagingProviderNull()
            Me(Me.tableReferrers.ReferrerSecureMessagingProviderColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferralNetUserID() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferralNetUserIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralNetUserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' This user ID allows 100 characters, double the limit of the user-ID column that
                ' follows it.
                Me(Me.tableReferrers.ReferralNetUserIDColumn) = value
            End Set
        End Property

        Public Function IsReferralNetUserIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferralNetUserIDColumn)
        End Function

        Public Sub SetReferralNetUserIDNull()
            Me(Me.tableReferrers.ReferralNetUserIDColumn) = System.Convert.DBNull
        End Sub

        Public Property MedicalObjectsUserID() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.MedicalObjectsUserIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicalObjectsUserID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.MedicalObjectsUserIDColumn) = value
            End Set
        End Property

        Public Function IsMedicalObjectsUserIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.MedicalObjectsUserIDColumn)
        End Function

        Public Sub SetMedicalObjectsUserIDNull()
            Me(Me.tableReferrers.MedicalObjectsUserIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerInactive() As Boolean
            Get
                Try
                    ' A Boolean cast of DBNull throws, so an unset flag is never read as False.
                    ' Test IsReferrerInactiveNull to tell unset from False.
                    Return CType(Me(Me.tableReferrers.ReferrerInactiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerInactive because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableReferrers.ReferrerInactiveColumn) = value
            End Set
        End Property

        Public Function IsReferrerInactiveNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerInactiveColumn)
        End Function

        Public Sub SetReferrerInactiveNull()
            ' Returns the flag to the unset state a new row starts in.
            Me(Me.tableReferrers.ReferrerInactiveColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferralSourceGUID() As System.Guid
            Get
                Try
                    ' On a new row this returns Guid.Empty from the column default instead of
                    ' throwing. Code treating "no source" must therefore compare against
                    ' Guid.Empty as well as call IsReferralSourceGUIDNull.
                    Return CType(Me(Me.tableReferrers.ReferralSourceGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralSourceGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferralSourceGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferralSourceGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferralSourceGUIDColumn)
        End Function

        Public Sub SetReferralSourceGUIDNull()
            ' After this the getter throws, so rows holding Guid.Empty and rows holding DBNull
            ' behave differently when read.
            Me(Me.tableReferrers.ReferralSourceGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerTitleGUID() As System.Guid
            Get
                Try
                    ' Like the referral source Guid, a new row yields Guid.Empty here, and nothing
                    ' in this DataSet ties the value to a title row.
                    Return CType(Me(Me.tableReferrers.ReferrerTitleGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerTitleGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferrerTitleGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerTitleGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerTitleGUIDColumn)
        End Function

        Public Sub SetReferrerTitleGUIDNull()
            Me(Me.tableReferrers.ReferrerTitleGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerPostcodeGUID() As System.Guid
            Get
                Try
                    ' The postcode Guid and the ReferrerPostcode string are independent columns,
                    ' so setting one does not update the other.
                    Return CType(Me(Me.tableReferrers.ReferrerPostcodeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableReferrers.ReferrerPostcodeGUIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerPostcodeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerPostcodeGUIDColumn)
        End Function

        Public Sub SetReferrerPostcodeGUIDNull()
            Me(Me.tableReferrers.ReferrerPostcodeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerATAPSCode() As String
            Get
                Try
                    ' A string with no default, so a new row throws here until a code is assigned.
                    Return CType(Me(Me.tableReferrers.ReferrerATAPSCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerATAPSCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerATAPSCodeColumn) = value
            End Set
        End Property

        Public Function IsReferrerATAPSCodeNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerATAPSCodeColumn)
        End Function

        Public Sub SetReferrerATAPSCodeNull()
            Me(Me.tableReferrers.ReferrerATAPSCodeColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerTitleDescription() As String
            Get
                Try
                    ' The title description is separate from ReferrerTitleGUID, so changing the
                    ' Guid leaves this text as it was.
                    Return CType(Me(Me.tableReferrers.ReferrerTitleDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerTitleDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerTitleDescriptionColumn) = value
            End Set
        End Property

        Public Function IsReferrerTitleDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerTitleDescriptionColumn)
        End Function

        Public Sub SetReferrerTitleDescriptionNull()
            Me(Me.tableReferrers.ReferrerTitleDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerSuburb() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerSuburbColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerSuburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Suburb text has no length limit in this table, unlike the 100-character address
                ' lines.
                Me(Me.tableReferrers.ReferrerSuburbColumn) = value
            End Set
        End Property

        Public Function IsReferrerSuburbNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerSuburbColumn)
        End Function

        Public Sub SetReferrerSuburbNull()
            Me(Me.tableReferrers.ReferrerSuburbColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerPostcode() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerPostcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerPostcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerPostcodeColumn) = value
            End Set
        End Property

        Public Function IsReferrerPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerPostcodeColumn)
        End Function

        Public Sub SetReferrerPostcodeNull()
            Me(Me.tableReferrers.ReferrerPostcodeColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerStateID() As Integer
            Get
                Try
                    ' An Integer cast of DBNull throws, so a missing state surfaces as an
                    ' exception, not as 0.
                    Return CType(Me(Me.tableReferrers.ReferrerStateIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerStateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Any Integer is accepted, because the table enforces no range on state IDs.
                Me(Me.tableReferrers.ReferrerStateIDColumn) = value
            End Set
        End Property

        Public Function IsReferrerStateIDNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerStateIDColumn)
        End Function

        Public Sub SetReferrerStateIDNull()
            Me(Me.tableReferrers.ReferrerStateIDColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerStateRegion() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerStateRegionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerStateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerStateRegionColumn) = value
            End Set
        End Property

        Public Function IsReferrerStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerStateRegionColumn)
        End Function

        Public Sub SetReferrerStateRegionNull()
            Me(Me.tableReferrers.ReferrerStateRegionColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerFullNameAndTitle() As String
            Get
                Try
                    ' Returns only the stored value, which is not built from the title and name
                    ' columns. After editing those, it reads the old text until reassigned or
                    ' reloaded.
                    Return CType(Me(Me.tableReferrers.ReferrerFullNameAndTitleColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFullNameAndTitle because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerFullNameAndTitleColumn) = value
            End Set
        End Property

        Public Function IsReferrerFullNameAndTitleNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerFullNameAndTitleColumn)
        End Function

        Public Sub SetReferrerFullNameAndTitleNull()
            Me(Me.tableReferrers.ReferrerFullNameAndTitleColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerLastFirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerLastFirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerLastFirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferrers.ReferrerLastFirstNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerLastFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerLastFirstNameColumn)
        End Function

        Public Sub SetReferrerLastFirstNameNull()
            Me(Me.tableReferrers.ReferrerLastFirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property ReferrerFullName() As String
            Get
                Try
                    Return CType(Me(Me.tableReferrers.ReferrerFullNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferrerFullName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Writable like the other name columns; assigning here does not change
                ' ReferrerFirstName or ReferrerLastName.
                Me(Me.tableReferrers.ReferrerFullNameColumn) = value
            End Set
        End Property

        Public Function IsReferrerFullNameNull() As Boolean
            Return Me.IsNull(Me.tableReferrers.ReferrerFullNameColumn)
        End Function

        Public Sub SetReferrerFullNameNull()
            ' After this the getter throws StrongTypingException, as with every other nullable
            ' column.
            Me(Me.tableReferrers.ReferrerFullNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the affected row plus the DataRowAction passed by the
    ''' base event, for example Add when a row is first added and Delete on deletion.
    ''' </summary>
    Public Class ReferrersRowChangeEvent
        Inherits EventArgs
        Private eventRow As ReferrersRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ReferrersRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            ' Both values are fixed at construction and the class exposes no setters, so handlers
            ' cannot point the event at another row.
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ReferrersRow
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
