' Defines a typed ADO.NET DataSet with one table whose sixteen columns are exposed through
' strongly typed row properties, null checks and null setters. The data set's constructor builds
' the table, and the table's constructor builds its columns and caches each DataColumn in a field.
' Rows cache their owning table and read and write every value through those cached column fields,
' so the fields must stay bound to the live columns. Clone and removal from the Tables or
' Relations collections re-run InitVars, which looks the table and columns up again by name.
' Standard row events are re-raised as typed events carrying an AddressRow.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientAddressExport data provider: client addresses for the address
''' export, joined to postcode, state region and client. Its adapters (MPBF.SQL, MPBF.SQLCE) fill
''' it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpClientAddressExportDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the one table built by InitClass; the Address property returns it, and
    ''' InitVars rebinds it by name after Clone or a removal.
    ''' </summary>
    Private tableAddress As AddressDataTable

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema build. The handlers are attached only after
    ''' InitClass has added the table, so that first Add never reaches SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serializer write out the table's contents rather than
    ''' a reference to the property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Address() As AddressDataTable
        Get
            Return Me.tableAddress
        End Get
    End Property

    ''' <summary>
    ''' The copy returned by the base Clone has its own table and column objects, so InitVars
    ''' rebinds the clone's cached fields to them; without it the clone's typed accessors would work
    ''' on the original's objects.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpClientAddressExportDataSet = CType(MyBase.Clone, dpClientAddressExportDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by the name "Address" set in the table constructor. If no such table
    ''' exists the field becomes Nothing, the nested rebind is skipped and Address then returns
    ''' Nothing; a table of that name that is not an AddressDataTable makes the CType throw.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableAddress = CType(MyBase.Tables("Address"), AddressDataTable)
        If (Not (Me.tableAddress) Is Nothing) Then
            Me.tableAddress.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Shared by table and relation collection changes. Only a Remove rebinds the cached fields;
    ''' Add and Refresh leave them as they are.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the names used when the data set is written as XML, then creates the table and
    ''' registers it in Tables so that lookups by name find it.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpClientAddressExportDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientAddressExport"
        Me.tableAddress = New AddressDataTable()
        MyBase.Tables.Add(Me.tableAddress)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events of AddressDataTable.
    ''' </summary>
    Public Delegate Sub AddressRowChangeEventHandler(ByVal sender As Object, ByVal e As AddressRowChangeEvent)

    ''' <summary>
    ''' Enumerating it yields the objects in Rows; each is an AddressRow, because NewRowFromBuilder
    ''' is the only place rows are created.
    ''' </summary>
    <Serializable()> Public Class AddressDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields are set in InitClass at construction and rebound by InitVars; every
        ''' AddressRow accessor goes through them.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnDateOfBirth As DataColumn
        Private columnGender As DataColumn
        Private columnMailingList As DataColumn
        Private columnClientEntryTypeID As DataColumn
        Private columnThirdPartyBillableGUID As DataColumn
        Private columnAddressLine1 As DataColumn
        Private columnAddressLine2 As DataColumn
        Private columnPostcode As DataColumn
        Private columnSuburb As DataColumn
        Private columnStateRegion As DataColumn
        Private columnAddressTypeGUID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Raised from the On* overrides after the base class has run its own handlers, so plain
        ''' RowChanged style handlers run before these.
        ''' </summary>
        Public Event AddressRowChanged As AddressRowChangeEventHandler
        Public Event AddressRowChanging As AddressRowChangeEventHandler
        Public Event AddressRowDeleted As AddressRowChangeEventHandler
        Public Event AddressRowDeleting As AddressRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before InitClass, and it must stay "Address" because the data set's
        ''' InitVars finds the table by that name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Address"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers. It is Rows.Count, so rows marked Deleted but not yet
        ''' accepted are still counted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Out-of-range indexes throw from Rows; the cast cannot fail because every row of this
        ''' table is an AddressRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AddressRow
            Get
                Return CType(Me.Rows(index), AddressRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same rebinding reason as the data set's Clone: InitVars points the clone's column fields
        ''' at the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As AddressDataTable = CType(MyBase.Clone, AddressDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewAddressRow on this table and must not already be attached,
        ''' otherwise Rows.Add throws.
        ''' </summary>
        Public Sub AddAddressRow(ByVal row As AddressRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Value-typed parameters are non-nullable, so this overload cannot leave the Guid, Date,
        ''' Boolean or Integer columns as DBNull; to do that, build the row with NewAddressRow, call
        ''' the Set…Null methods and add it with the other overload.
        ''' </summary>
        Public Function AddAddressRow(ByVal clientGUID As System.Guid, ByVal friendlyClientID As String, ByVal firstName As String, ByVal lastName As String, ByVal dateOfBirth As Date, ByVal gender As String, ByVal mailingList As Boolean, ByVal clientEntryTypeID As Integer, ByVal thirdPartyBillableGUID As System.Guid, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal postcode As String, ByVal suburb As String, ByVal stateRegion As String, ByVal addressTypeGUID As System.Guid, ByVal preferredName As String) As AddressRow
            Dim rowAddressRow As AddressRow = CType(Me.NewRow, AddressRow)
            ' Items are matched to columns by position, so this order must follow the Add order in
            ' InitClass; for example the ninth item, thirdPartyBillableGUID, lands in column
            ' ordinal 8, ThirdPartyBillableGUID.
            rowAddressRow.ItemArray = New Object() {clientGUID, friendlyClientID, firstName, lastName, dateOfBirth, gender, mailingList, clientEntryTypeID, thirdPartyBillableGUID, addressLine1, addressLine2, postcode, suburb, stateRegion, addressTypeGUID, preferredName}
            ' Adding fires RowChanging and RowChanged with the Add action, which surface as
            ' AddressRowChanging and AddressRowChanged.
            Me.Rows.Add(rowAddressRow)
            Return rowAddressRow
        End Function

        ''' <summary>
        ''' The new row is detached and has no column defaults, so each typed getter throws
        ''' StrongTypingException until its value is set; it joins the table only through
        ''' AddAddressRow.
        ''' </summary>
        Public Function NewAddressRow() As AddressRow
            Return CType(Me.NewRow, AddressRow)
        End Function

        ''' <summary>
        ''' NewRow, fills and merges all create rows through this override, which is what makes the
        ''' AddressRow casts elsewhere hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AddressRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it builds row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AddressRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once rather than marking it Deleted, so a later update
        ''' sees no deletion for it; use Delete on the row to keep change tracking.
        ''' </summary>
        Public Sub RemoveAddressRow(ByVal row As AddressRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Each column property returns the cached field, so it reflects the last InitClass or
        ''' InitVars and is Nothing if that column was missing when InitVars ran.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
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

        Public ReadOnly Property DateOfBirthColumn() As DataColumn
            Get
                Return Me.columnDateOfBirth
            End Get
        End Property

        Public ReadOnly Property GenderColumn() As DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property

        Public ReadOnly Property MailingListColumn() As DataColumn
            Get
                Return Me.columnMailingList
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property ThirdPartyBillableGUIDColumn() As DataColumn
            Get
                Return Me.columnThirdPartyBillableGUID
            End Get
        End Property

        Public ReadOnly Property AddressLine1Column() As DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        Public ReadOnly Property AddressLine2Column() As DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        Public ReadOnly Property PostcodeColumn() As DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property

        Public ReadOnly Property SuburbColumn() As DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property

        Public ReadOnly Property StateRegionColumn() As DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        Public ReadOnly Property AddressTypeGUIDColumn() As DataColumn
            Get
                Return Me.columnAddressTypeGUID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        ''' <summary>
        ''' Rebinds every column field by name. A name that no longer exists leaves its field
        ''' Nothing, and the AddressRow accessors for that column then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnMailingList = MyBase.Columns("MailingList")
            Me.columnClientEntryTypeID = MyBase.Columns("ClientEntryTypeID")
            Me.columnThirdPartyBillableGUID = MyBase.Columns("ThirdPartyBillableGUID")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
            Me.columnAddressTypeGUID = MyBase.Columns("AddressTypeGUID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        ''' <summary>
        ''' The order of the Add calls fixes the column ordinals that the ItemArray in AddAddressRow
        ''' depends on. No column is marked non-nullable or unique and none has a default, so every
        ''' column accepts DBNull. Gender, Postcode and Suburb get no caption, so their Caption
        ''' falls back to the column name.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnDateOfBirth = New DataColumn("DateOfBirth", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnDateOfBirth.Caption = "Date Of Birth"
            MyBase.Columns.Add(Me.columnDateOfBirth)
            Me.columnGender = New DataColumn("Gender", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columnMailingList = New DataColumn("MailingList", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnMailingList.Caption = "Mailing List"
            MyBase.Columns.Add(Me.columnMailingList)
            Me.columnClientEntryTypeID = New DataColumn("ClientEntryTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientEntryTypeID.Caption = "Client Entry Type ID"
            MyBase.Columns.Add(Me.columnClientEntryTypeID)
            Me.columnThirdPartyBillableGUID = New DataColumn("ThirdPartyBillableGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnThirdPartyBillableGUID.Caption = "Third Party Billable GUID"
            MyBase.Columns.Add(Me.columnThirdPartyBillableGUID)
            Me.columnAddressLine1 = New DataColumn("AddressLine1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAddressLine1.Caption = "Address Line1"
            MyBase.Columns.Add(Me.columnAddressLine1)
            Me.columnAddressLine2 = New DataColumn("AddressLine2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnAddressLine2.Caption = "Address Line2"
            MyBase.Columns.Add(Me.columnAddressLine2)
            Me.columnPostcode = New DataColumn("Postcode", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPostcode)
            Me.columnSuburb = New DataColumn("Suburb", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSuburb)
            Me.columnStateRegion = New DataColumn("StateRegion", GetType(System.String), Nothing, MappingType.Element)
            Me.columnStateRegion.Caption = "State Region"
            MyBase.Columns.Add(Me.columnStateRegion)
            Me.columnAddressTypeGUID = New DataColumn("AddressTypeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAddressTypeGUID.Caption = "Address Type GUID"
            MyBase.Columns.Add(Me.columnAddressTypeGUID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        ''' <summary>
        ''' The base call comes first so ordinary handlers run before the typed event; the cast
        ''' holds because all rows come from NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AddressRowChanged(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed to the row, so a handler that throws here stops
        ''' the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AddressRowChanging(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' By now the row is in the Deleted state, so its typed getters throw when they read the
        ''' current version; handlers can still use Row and Action.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AddressRowDeleted(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the delete takes effect, while the row's values are still readable through
        ''' the typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AddressRowDeleting(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row of AddressDataTable; it holds no values itself and stores everything in the base
    ''' DataRow's columns.
    ''' </summary>
    Public Class AddressRow
        Inherits DataRow
        ''' <summary>
        ''' Captured once at construction; every accessor uses it to reach the table's cached column
        ''' objects.
        ''' </summary>
        Private tableAddress As AddressDataTable

        ''' <summary>
        ''' Friend so that rows are built only through NewRowFromBuilder, which guarantees that
        ''' Me.Table is an AddressDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableAddress = CType(Me.Table, AddressDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull value makes the conversion throw InvalidCastException, which the getter
        ''' rethrows as StrongTypingException; call IsClientGUIDNull first. For example, on a row
        ''' fresh from NewAddressRow this getter throws until the setter has run.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAddress.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Assignment goes through the DataRow indexer, so the value is checked against the
                ' column type and, on an attached row outside an edit, the change events fire.
                Me(Me.tableAddress.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' Because the typed setter takes a non-nullable Guid, this is the only typed way to store
        ''' DBNull in this column.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableAddress.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same getter pattern as ClientGUID: converting DBNull to String throws, so a missing
        ''' value does not come back as Nothing or an empty string.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableAddress.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableAddress.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableAddress.LastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull date is reported through StrongTypingException, never as Date.MinValue; check
        ''' IsDateOfBirthNull first.
        ''' </summary>
        Public Property DateOfBirth() As Date
            Get
                Try
                    Return CType(Me(Me.tableAddress.DateOfBirthColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DateOfBirth because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableAddress.DateOfBirthColumn) = value
            End Set
        End Property

        Public Function IsDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.tableAddress.DateOfBirthColumn)
        End Function

        ''' <summary>
        ''' Typed setting only accepts a real Date, so this is the way to clear the date of birth.
        ''' </summary>
        Public Sub SetDateOfBirthNull()
            Me(Me.tableAddress.DateOfBirthColumn) = System.Convert.DBNull
        End Sub

        Public Property Gender() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.GenderColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Gender because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.GenderColumn) = value
            End Set
        End Property

        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableAddress.GenderColumn)
        End Function

        Public Sub SetGenderNull()
            Me(Me.tableAddress.GenderColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull flag throws rather than reading as False, so unset rows must be tested with
        ''' IsMailingListNull.
        ''' </summary>
        Public Property MailingList() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableAddress.MailingListColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MailingList because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableAddress.MailingListColumn) = value
            End Set
        End Property

        Public Function IsMailingListNull() As Boolean
            Return Me.IsNull(Me.tableAddress.MailingListColumn)
        End Function

        Public Sub SetMailingListNull()
            Me(Me.tableAddress.MailingListColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like the other value-typed properties, a DBNull value throws instead of returning 0.
        ''' </summary>
        Public Property ClientEntryTypeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableAddress.ClientEntryTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientEntryTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableAddress.ClientEntryTypeIDColumn) = value
            End Set
        End Property

        Public Function IsClientEntryTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ClientEntryTypeIDColumn)
        End Function

        Public Sub SetClientEntryTypeIDNull()
            Me(Me.tableAddress.ClientEntryTypeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The setter never stores DBNull; use SetThirdPartyBillableGUIDNull to clear the value,
        ''' and IsThirdPartyBillableGUIDNull to tell a missing GUID apart before reading.
        ''' </summary>
        Public Property ThirdPartyBillableGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAddress.ThirdPartyBillableGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ThirdPartyBillableGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.ThirdPartyBillableGUIDColumn) = value
            End Set
        End Property

        Public Function IsThirdPartyBillableGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.ThirdPartyBillableGUIDColumn)
        End Function

        Public Sub SetThirdPartyBillableGUIDNull()
            Me(Me.tableAddress.ThirdPartyBillableGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AddressLine1() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.AddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.AddressLine1Column) = value
            End Set
        End Property

        Public Function IsAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine1Column)
        End Function

        Public Sub SetAddressLine1Null()
            Me(Me.tableAddress.AddressLine1Column) = System.Convert.DBNull
        End Sub

        Public Property AddressLine2() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.AddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.AddressLine2Column) = value
            End Set
        End Property

        Public Function IsAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressLine2Column)
        End Function

        Public Sub SetAddressLine2Null()
            Me(Me.tableAddress.AddressLine2Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Postcode is held as text, so values keep any leading zeros and are not range-checked
        ''' here.
        ''' </summary>
        Public Property Postcode() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.PostcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.PostcodeColumn) = value
            End Set
        End Property

        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PostcodeColumn)
        End Function

        Public Sub SetPostcodeNull()
            Me(Me.tableAddress.PostcodeColumn) = System.Convert.DBNull
        End Sub

        Public Property Suburb() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.SuburbColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.SuburbColumn) = value
            End Set
        End Property

        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.tableAddress.SuburbColumn)
        End Function

        Public Sub SetSuburbNull()
            Me(Me.tableAddress.SuburbColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same null rule as the other text columns: test IsStateRegionNull before reading.
        ''' </summary>
        Public Property StateRegion() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.StateRegionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.StateRegionColumn) = value
            End Set
        End Property

        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableAddress.StateRegionColumn)
        End Function

        Public Sub SetStateRegionNull()
            Me(Me.tableAddress.StateRegionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull value throws rather than returning Guid.Empty; check IsAddressTypeGUIDNull
        ''' first.
        ''' </summary>
        Public Property AddressTypeGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableAddress.AddressTypeGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressTypeGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableAddress.AddressTypeGUIDColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeGUIDNull() As Boolean
            Return Me.IsNull(Me.tableAddress.AddressTypeGUIDColumn)
        End Function

        Public Sub SetAddressTypeGUIDNull()
            Me(Me.tableAddress.AddressTypeGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull value throws rather than falling back to FirstName; callers must test
        ''' IsPreferredNameNull and choose a fallback themselves.
        ''' </summary>
        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tableAddress.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableAddress.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableAddress.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableAddress.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Fixed pair of row and action passed to the typed row events; both are set only by the
    ''' constructor.
    ''' </summary>
    Public Class AddressRowChangeEvent
        Inherits EventArgs
        Private eventRow As AddressRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As AddressRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AddressRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The DataRowAction from the base event, such as Add, Change or Delete, telling handlers
        ''' what happened to Row.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
