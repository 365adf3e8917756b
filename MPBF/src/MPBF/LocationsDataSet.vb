' Wraps an ADO.NET DataSet around one Locations table of thirteen columns. They are an integer
' key, a colour, two next-number counters, text for the name, address lines, phone, email, fax and
' abbreviation, an inactive flag and a postcode GUID. The set's constructor builds the table
' through InitClass. The table builds its columns and primary key, and NewRow yields LocationsRow
' objects because the table overrides NewRowFromBuilder. Table and column objects are cached in
' fields, so InitVars must re-bind them by name after Clone or after a table or relation is
' removed. Each row property reads and writes through those cached columns, and every column
' except LocationID has Is…Null and Set…Null companions.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Locations table, filled and saved by the LocationsDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class LocationsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached Locations table. InitClass sets it on construction and InitVars refreshes it, and it
    ''' holds Nothing once no table named "Locations" is left in the set.
    ''' </summary>
    Private tableLocations As LocationsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Locations() As LocationsDataTable
        Get
            ' Hands back the cached field, which is only as current as the last InitClass or
            ' InitVars call.
            Return Me.tableLocations
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build so the set is marked as initializing
        ' while the table is added.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As LocationsDataSet = CType(MyBase.Clone, LocationsDataSet)
        ' Re-binding is needed because otherwise the clone's Locations property would still return
        ' the source set's table.
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by name, so it depends on the table constructor keeping TableName
        ' "Locations".
        Me.tableLocations = CType(Me.Tables("Locations"), LocationsDataTable)
        ' Skips the column refresh when the table is gone, so removing the table does not cause a
        ' null-reference failure here.
        If (Not (Me.tableLocations) Is Nothing) Then
            Me.tableLocations.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Relations and tables share this handler, and only a removal triggers a refresh;
        ' additions leave the cached fields as they were.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "LocationsDataSet"
        Me.Namespace = "http://www.tempuri.org/Locations"
        ' The table's own constructor has already created its columns and key, so adding it
        ' completes the schema.
        Me.tableLocations = New LocationsDataTable()
        Me.Tables.Add(Me.tableLocations)
    End Sub

    ''' <summary>
    ''' Handler shape for the four typed row events; the sender is the table that raised them.
    ''' </summary>
    Public Delegate Sub LocationsRowChangeEventHandler(ByVal sender As Object, ByVal e As LocationsRowChangeEvent)

    <Serializable()> Public Class LocationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields read by every LocationsRow property. They are set by InitClass on
        ''' construction and re-bound by InitVars after Clone, and must refer to this table's own
        ''' columns.
        ''' </summary>
        Private columnLocationID As DataColumn
        Private columnLocationColour As DataColumn
        Private columnLocationNextInvoiceNumber As DataColumn
        Private columnLocationNextPaymentNumber As DataColumn
        Private columnLocation As DataColumn
        Private columnLocationAddressLine1 As DataColumn
        Private columnLocationAddressLine2 As DataColumn
        Private columnLocationPhone As DataColumn
        Private columnLocationEmail As DataColumn
        Private columnLocationFax As DataColumn
        Private columnLocationInactive As DataColumn
        Private columnLocationAbbreviation As DataColumn
        Private columnPostcodeGUID As DataColumn

        ''' <summary>
        ''' Typed counterparts of RowChanged, RowChanging, RowDeleted and RowDeleting, raised after
        ''' the base events.
        ''' </summary>
        Public Event LocationsRowChanged As LocationsRowChangeEventHandler
        Public Event LocationsRowChanging As LocationsRowChangeEventHandler
        Public Event LocationsRowDeleted As LocationsRowChangeEventHandler
        Public Event LocationsRowDeleting As LocationsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' This name is what the set's InitVars searches for, so it must not change on its own.
            Me.TableName = "Locations"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Kept out of property browsers; equal to Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexed by position in Rows, starting at 0. An index at or beyond Count throws from the
        ''' Rows collection rather than returning Nothing.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As LocationsRow
            Get
                Return CType(Me.Rows(index), LocationsRow)
            End Get
        End Property

        ''' <summary>
        ''' Hands out the underlying DataRow enumerator, so each item comes back as Object and needs
        ''' a LocationsRow cast.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' Clones the schema without data into a table from CreateInstance, then re-binds the
            ' column fields so the clone's rows read the clone's columns.
            Dim cln As LocationsDataTable = CType(MyBase.Clone, LocationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Used by the base DataTable whenever it makes a new table of this kind, so Clone and
            ' Copy return LocationsDataTable.
            Return New LocationsDataTable()
        End Function

        ''' <summary>
        ''' Each of these column accessors returns the very object the row properties read through,
        ''' which is useful for Select filters, Compute or binding.
        ''' </summary>
        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.columnLocationID
            End Get
        End Property

        Public ReadOnly Property LocationColourColumn() As DataColumn
            Get
                Return Me.columnLocationColour
            End Get
        End Property

        Public ReadOnly Property LocationNextInvoiceNumberColumn() As DataColumn
            Get
                Return Me.columnLocationNextInvoiceNumber
            End Get
        End Property

        Public ReadOnly Property LocationNextPaymentNumberColumn() As DataColumn
            Get
                Return Me.columnLocationNextPaymentNumber
            End Get
        End Property

        Public ReadOnly Property LocationColumn() As DataColumn
            Get
                Return Me.columnLocation
            End Get
        End Property

        Public ReadOnly Property LocationAddressLine1Column() As DataColumn
            Get
                Return Me.columnLocationAddressLine1
            End Get
        End Property

        Public ReadOnly Property LocationAddressLine2Column() As DataColumn
            Get
                Return Me.columnLocationAddressLine2
            End Get
        End Property

        Public ReadOnly Property LocationPhoneColumn() As DataColumn
            Get
                Return Me.columnLocationPhone
            End Get
        End Property

        Public ReadOnly Property LocationEmailColumn() As DataColumn
            Get
                Return Me.columnLocationEmail
            End Get
        End Property

        Public ReadOnly Property LocationFaxColumn() As DataColumn
            Get
                Return Me.columnLocationFax
            End Get
        End Property

        Public ReadOnly Property LocationInactiveColumn() As DataColumn
            Get
                Return Me.columnLocationInactive
            End Get
        End Property

        Public ReadOnly Property LocationAbbreviationColumn() As DataColumn
            Get
                Return Me.columnLocationAbbreviation
            End Get
        End Property

        Public ReadOnly Property PostcodeGUIDColumn() As DataColumn
            Get
                Return Me.columnPostcodeGUID
            End Get
        End Property

        ''' <summary>
        ''' LocationID has no auto-increment and refuses DBNull, so a row left without an ID fails
        ''' here with NoNullAllowedException. A LocationID that is already in the table fails with
        ''' ConstraintException.
        ''' </summary>
        Public Overloads Sub AddLocationsRow(ByVal row As LocationsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewLocationsRow() As LocationsRow
            ' The new row is detached and, apart from PostcodeGUID, every column starts as DBNull,
            ' including LocationID, which the caller must assign before AddLocationsRow.
            Return CType(Me.NewRow(), LocationsRow)
        End Function

        Public Sub RemoveLocationsRow(ByVal row As LocationsRow)
            ' Detaches the row at once instead of marking it Deleted, so no pending deletion is
            ' left for it among the table's changes.
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByLocationID(ByVal locationID As Integer) As LocationsRow
            ' Uses the primary key from InitClass; for example, FindByLocationID(5) returns the
            ' added row whose LocationID is 5, or Nothing if there is none.
            Return CType(Me.Rows.Find(New Object() {locationID}), LocationsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow routes through here, which is what makes the cast in NewLocationsRow succeed.
            Return New LocationsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Gives DataTable the element type for row arrays it builds, such as Select results.
            Return GetType(LocationsRow)
        End Function

        Friend Sub InitVars()
            ' Every field is re-read by column name; a name missing from Columns leaves its field
            ' Nothing and the matching row property then fails.
            Me.columnLocationID = MyBase.Columns("LocationID")
            Me.columnLocationColour = MyBase.Columns("LocationColour")
            Me.columnLocationNextInvoiceNumber = MyBase.Columns("LocationNextInvoiceNumber")
            Me.columnLocationNextPaymentNumber = MyBase.Columns("LocationNextPaymentNumber")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnLocationAddressLine1 = MyBase.Columns("LocationAddressLine1")
            Me.columnLocationAddressLine2 = MyBase.Columns("LocationAddressLine2")
            Me.columnLocationPhone = MyBase.Columns("LocationPhone")
            Me.columnLocationEmail = MyBase.Columns("LocationEmail")
            Me.columnLocationFax = MyBase.Columns("LocationFax")
            Me.columnLocationInactive = MyBase.Columns("LocationInactive")
            Me.columnLocationAbbreviation = MyBase.Columns("LocationAbbreviation")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
        End Sub

        Private Sub InitClass()
            ' LocationID refuses DBNull and must be unique, but unlike LetterID it has no
            ' auto-increment, so callers supply every value.
            Me.columnLocationID = New DataColumn("LocationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLocationID.AllowDBNull = False
            Me.columnLocationID.Unique = True
            Me.columnLocationID.Caption = "Location ID"
            Me.Columns.Add(Me.columnLocationID)
            ' The colour is stored as a plain Int32 with no default, so a new row holds DBNull
            ' until a colour is set.
            Me.columnLocationColour = New DataColumn("LocationColour", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLocationColour.Caption = "Location Colour"
            Me.Columns.Add(Me.columnLocationColour)
            ' Both counters are plain Int32 columns with no default or auto-increment, so nothing
            ' in this table advances them.
            Me.columnLocationNextInvoiceNumber = New DataColumn("LocationNextInvoiceNumber", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLocationNextInvoiceNumber.Caption = "Location Next Invoice Number"
            Me.Columns.Add(Me.columnLocationNextInvoiceNumber)
            Me.columnLocationNextPaymentNumber = New DataColumn("LocationNextPaymentNumber", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLocationNextPaymentNumber.Caption = "Location Next Payment Number"
            Me.Columns.Add(Me.columnLocationNextPaymentNumber)
            ' No Caption is set, so the column's Caption falls back to its name, "Location".
            Me.columnLocation = New DataColumn("Location", GetType(System.String), Nothing, MappingType.Element)
            ' Assigning more than 50 characters throws an ArgumentException from the column.
            Me.columnLocation.MaxLength = 50
            Me.Columns.Add(Me.columnLocation)
            Me.columnLocationAddressLine1 = New DataColumn("LocationAddressLine1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationAddressLine1.Caption = "Location Address Line1"
            ' Both address lines accept at most 200 characters each.
            Me.columnLocationAddressLine1.MaxLength = 200
            Me.Columns.Add(Me.columnLocationAddressLine1)
            Me.columnLocationAddressLine2 = New DataColumn("LocationAddressLine2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationAddressLine2.Caption = "Location Address Line2"
            Me.columnLocationAddressLine2.MaxLength = 200
            Me.Columns.Add(Me.columnLocationAddressLine2)
            Me.columnLocationPhone = New DataColumn("LocationPhone", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationPhone.Caption = "Location Phone"
            ' Phone and fax allow 14 characters. A 15-character string is rejected when it is
            ' assigned.
            Me.columnLocationPhone.MaxLength = 14
            Me.Columns.Add(Me.columnLocationPhone)
            Me.columnLocationEmail = New DataColumn("LocationEmail", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationEmail.Caption = "Location Email"
            ' The email column allows 50 characters, matching the limit on the Location name.
            Me.columnLocationEmail.MaxLength = 50
            Me.Columns.Add(Me.columnLocationEmail)
            Me.columnLocationFax = New DataColumn("LocationFax", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationFax.Caption = "Location Fax"
            Me.columnLocationFax.MaxLength = 14
            Me.Columns.Add(Me.columnLocationFax)
            ' A Boolean with no default can hold True, False or DBNull, so readers must check
            ' IsLocationInactiveNull before reading LocationInactive on a row that may be new.
            Me.columnLocationInactive = New DataColumn("LocationInactive", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnLocationInactive.Caption = "Location Inactive"
            Me.Columns.Add(Me.columnLocationInactive)
            Me.columnLocationAbbreviation = New DataColumn("LocationAbbreviation", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationAbbreviation.Caption = "Location Abbreviation"
            ' Three characters at most: "ABC" is accepted and "ABCD" throws ArgumentException on
            ' assignment.
            Me.columnLocationAbbreviation.MaxLength = 3
            Me.Columns.Add(Me.columnLocationAbbreviation)
            ' The only column with a DefaultValue, so a new row has a value here rather than
            ' DBNull.
            Me.columnPostcodeGUID = New DataColumn("PostcodeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPostcodeGUID.DefaultValue = System.Guid.Empty
            Me.columnPostcodeGUID.Caption = "Postcode GUID"
            Me.Columns.Add(Me.columnPostcodeGUID)
            ' The single-column key backs FindByLocationID and the uniqueness check in
            ' AddLocationsRow.
            Me.PrimaryKey = New DataColumn() {Me.columnLocationID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler first raises RowChanged, so untyped listeners run before
            ' LocationsRowChanged listeners.
            MyBase.OnRowChanged(e)
            RaiseEvent LocationsRowChanged(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Fires while the proposed values are still pending, before the row takes them.
            MyBase.OnRowChanging(e)
            RaiseEvent LocationsRowChanging(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' The row is already Deleted at this point; reading its values here needs
            ' DataRowVersion.Original.
            MyBase.OnRowDeleted(e)
            RaiseEvent LocationsRowDeleted(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Runs before the row is marked Deleted, so its current values can still be read.
            MyBase.OnRowDeleting(e)
            RaiseEvent LocationsRowDeleting(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub
    End Class

    Public Class LocationsRow
        Inherits DataRow
        ''' <summary>
        ''' The typed table captured at construction, through which every property reaches its
        ''' column.
        ''' </summary>
        Private tableLocations As LocationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row, so Me.Table is the owning
            ' LocationsDataTable.
            Me.tableLocations = CType(Me.Table, LocationsDataTable)
        End Sub

        Public Property LocationID() As Integer
            Get
                ' No Try wraps this cast, so on a new row whose LocationID has not been set yet
                ' the DBNull value raises a plain InvalidCastException.
                Return CType(Me(Me.tableLocations.LocationIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableLocations.LocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True for a row from NewLocationsRow until LocationID is assigned, because the
        ''' column has neither a default nor an auto-increment value.
        ''' </summary>
        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationIDColumn)
        End Function

        Public Property LocationColour() As Integer
            Get
                Try
                    ' A DBNull colour makes CType throw InvalidCastException, which is rethrown as
                    ' StrongTypingException with the original as inner exception.
                    Return CType(Me(Me.tableLocations.LocationColourColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationColour because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableLocations.LocationColourColumn) = value
            End Set
        End Property

        Public Function IsLocationColourNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationColourColumn)
        End Function

        Public Sub SetLocationColourNull()
            ' Returns the colour to DBNull; afterwards the LocationColour getter throws until a
            ' new value is written.
            Me(Me.tableLocations.LocationColourColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationNextInvoiceNumber() As Integer
            Get
                Try
                    ' Reading the counter while it is DBNull throws StrongTypingException, so call
                    ' IsLocationNextInvoiceNumberNull first on a row that may not have it.
                    Return CType(Me(Me.tableLocations.LocationNextInvoiceNumberColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationNextInvoiceNumber because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Stores the given number as is; neither the property nor the table increments it
                ' on its own.
                Me(Me.tableLocations.LocationNextInvoiceNumberColumn) = value
            End Set
        End Property

        Public Function IsLocationNextInvoiceNumberNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationNextInvoiceNumberColumn)
        End Function

        Public Sub SetLocationNextInvoiceNumberNull()
            Me(Me.tableLocations.LocationNextInvoiceNumberColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationNextPaymentNumber() As Integer
            Get
                Try
                    ' Same DBNull rule as the invoice counter: check
                    ' IsLocationNextPaymentNumberNull before reading.
                    Return CType(Me(Me.tableLocations.LocationNextPaymentNumberColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationNextPaymentNumber because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Writes only the value passed in; no increment happens here.
                Me(Me.tableLocations.LocationNextPaymentNumberColumn) = value
            End Set
        End Property

        Public Function IsLocationNextPaymentNumberNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationNextPaymentNumberColumn)
        End Function

        Public Sub SetLocationNextPaymentNumberNull()
            Me(Me.tableLocations.LocationNextPaymentNumberColumn) = System.Convert.DBNull
        End Sub

        Public Property Location() As String
            Get
                Try
                    ' A DBNull name raises StrongTypingException rather than returning Nothing or
                    ' an empty string.
                    Return CType(Me(Me.tableLocations.LocationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Location because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The column's 50-character MaxLength is enforced on this assignment.
                Me(Me.tableLocations.LocationColumn) = value
            End Set
        End Property

        Public Function IsLocationNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationColumn)
        End Function

        Public Sub SetLocationNull()
            Me(Me.tableLocations.LocationColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationAddressLine1() As String
            Get
                Try
                    ' A DBNull first address line surfaces as StrongTypingException;
                    ' IsLocationAddressLine1Null tells the caller beforehand.
                    Return CType(Me(Me.tableLocations.LocationAddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationAddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Values over the 200-character limit are refused by the column.
                Me(Me.tableLocations.LocationAddressLine1Column) = value
            End Set
        End Property

        Public Function IsLocationAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationAddressLine1Column)
        End Function

        Public Sub SetLocationAddressLine1Null()
            Me(Me.tableLocations.LocationAddressLine1Column) = System.Convert.DBNull
        End Sub

        Public Property LocationAddressLine2() As String
            Get
                Try
                    ' Like the first line, a DBNull value throws StrongTypingException instead of
                    ' returning Nothing.
                    Return CType(Me(Me.tableLocations.LocationAddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationAddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Subject to the same 200-character limit as the first address line.
                Me(Me.tableLocations.LocationAddressLine2Column) = value
            End Set
        End Property

        Public Function IsLocationAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationAddressLine2Column)
        End Function

        Public Sub SetLocationAddressLine2Null()
            Me(Me.tableLocations.LocationAddressLine2Column) = System.Convert.DBNull
        End Sub

        Public Property LocationPhone() As String
            Get
                Try
                    ' A DBNull phone number throws StrongTypingException; check
                    ' IsLocationPhoneNull first.
                    Return CType(Me(Me.tableLocations.LocationPhoneColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationPhone because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' A value longer than 14 characters is refused by the column with an
                ' ArgumentException.
                Me(Me.tableLocations.LocationPhoneColumn) = value
            End Set
        End Property

        Public Function IsLocationPhoneNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationPhoneColumn)
        End Function

        Public Sub SetLocationPhoneNull()
            Me(Me.tableLocations.LocationPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationEmail() As String
            Get
                Try
                    ' A DBNull email throws StrongTypingException rather than giving an empty
                    ' string.
                    Return CType(Me(Me.tableLocations.LocationEmailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationEmail because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The column rejects more than 50 characters.
                Me(Me.tableLocations.LocationEmailColumn) = value
            End Set
        End Property

        Public Function IsLocationEmailNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationEmailColumn)
        End Function

        Public Sub SetLocationEmailNull()
            Me(Me.tableLocations.LocationEmailColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationFax() As String
            Get
                Try
                    ' Reading a DBNull fax throws StrongTypingException, just like the phone
                    ' getter.
                    Return CType(Me(Me.tableLocations.LocationFaxColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationFax because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Limited to 14 characters by the column, like the phone.
                Me(Me.tableLocations.LocationFaxColumn) = value
            End Set
        End Property

        Public Function IsLocationFaxNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationFaxColumn)
        End Function

        Public Sub SetLocationFaxNull()
            Me(Me.tableLocations.LocationFaxColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationInactive() As Boolean
            Get
                Try
                    ' CType of DBNull to Boolean throws InvalidCastException, so an unset flag is
                    ' never read as False; it becomes StrongTypingException.
                    Return CType(Me(Me.tableLocations.LocationInactiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationInactive because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Storing False is distinct from the DBNull state that SetLocationInactiveNull
                ' creates.
                Me(Me.tableLocations.LocationInactiveColumn) = value
            End Set
        End Property

        Public Function IsLocationInactiveNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationInactiveColumn)
        End Function

        Public Sub SetLocationInactiveNull()
            Me(Me.tableLocations.LocationInactiveColumn) = System.Convert.DBNull
        End Sub

        Public Property LocationAbbreviation() As String
            Get
                Try
                    ' A DBNull abbreviation throws StrongTypingException when read.
                    Return CType(Me(Me.tableLocations.LocationAbbreviationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationAbbreviation because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' More than three characters is refused by the column when assigned.
                Me(Me.tableLocations.LocationAbbreviationColumn) = value
            End Set
        End Property

        Public Function IsLocationAbbreviationNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationAbbreviationColumn)
        End Function

        Public Sub SetLocationAbbreviationNull()
            Me(Me.tableLocations.LocationAbbreviationColumn) = System.Convert.DBNull
        End Sub

        Public Property PostcodeGUID() As System.Guid
            Get
                Try
                    ' A DBNull value throws StrongTypingException, but that can only happen after
                    ' SetPostcodeGUIDNull, since new rows take the column default.
                    Return CType(Me(Me.tableLocations.PostcodeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PostcodeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableLocations.PostcodeGUIDColumn) = value
            End Set
        End Property

        Public Function IsPostcodeGUIDNull() As Boolean
            ' Returns False for a new row because the column's DefaultValue is filled in; it
            ' becomes True only after SetPostcodeGUIDNull.
            Return Me.IsNull(Me.tableLocations.PostcodeGUIDColumn)
        End Function

        Public Sub SetPostcodeGUIDNull()
            ' Replaces the default with DBNull, after which the PostcodeGUID getter throws until a
            ' value is written again.
            Me(Me.tableLocations.PostcodeGUIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    Public Class LocationsRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Holds the row and action given to the constructor, exposed read-only to handlers of the
        ''' four typed events.
        ''' </summary>
        Private eventRow As LocationsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As LocationsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LocationsRow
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
