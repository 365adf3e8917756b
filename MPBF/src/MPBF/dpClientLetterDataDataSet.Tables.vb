' The members of dpClientLetterDataDataSet that none of its pieces declares: the set's tables, the tables'
' columns, constructors and typed access, written after the columns the pieces and the adapters name.
Namespace MPBF
Partial Public Class dpClientLetterDataDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The four table fields are the only references the typed properties hand out. InitClass fills
    ''' them with new tables and InitVars rebinds them by table name. If a table in the Tables
    ''' collection is replaced without either of those running, a field can still point to a table
    ''' that is no longer in the set.
    ''' </summary>
    Private tableClient As ClientDataTable
    Private tablePhone As PhoneDataTable
    Private tableEmail As EmailDataTable
    Private tableAddress As AddressDataTable

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than the
    ''' property reference. The getter does no lookup, so it returns whatever InitClass or the last
    ''' InitVars stored.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            Return Me.tableClient
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Phone() As PhoneDataTable
        Get
            ' After Tables.Remove on the Phone table, SchemaChanged reruns InitVars, the lookup by
            ' name finds nothing, and this returns Nothing rather than the detached table.
            Return Me.tablePhone
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Email() As EmailDataTable
        Get
            Return Me.tableEmail
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Address() As AddressDataTable
        Get
            Return Me.tableAddress
        End Get
    End Property

    ''' <summary>
    ''' BeginInit, InitClass and EndInit bracket the schema setup, and the collection handlers are
    ''' attached between them. Because the handlers come after InitClass, the four Tables.Add calls
    ''' there never reach SchemaChanged; from then on every add or remove of a table or relation
    ''' raises it.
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
    ''' The cast assumes MyBase.Clone produces an instance of this same type with the schema copied.
    ''' InitVars then binds the clone's typed fields to the tables in the clone's own Tables
    ''' collection, so its properties do not hand back this set's tables.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dpClientLetterDataDataSet = CType(MyBase.Clone, dpClientLetterDataDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Each table is found by the fixed name its constructor sets and, if present, rebinds its own
    ''' column fields. A missing table leaves the field Nothing and skips the nested call, so a set
    ''' without "Email" yields Email = Nothing instead of an exception. A table with a matching name
    ''' but another class makes the CType throw InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableClient = CType(MyBase.Tables("Client"), ClientDataTable)
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
        Me.tablePhone = CType(MyBase.Tables("Phone"), PhoneDataTable)
        If (Not (Me.tablePhone) Is Nothing) Then
            Me.tablePhone.InitVars()
        End If
        Me.tableEmail = CType(MyBase.Tables("Email"), EmailDataTable)
        If (Not (Me.tableEmail) Is Nothing) Then
            Me.tableEmail.InitVars()
        End If
        Me.tableAddress = CType(MyBase.Tables("Address"), AddressDataTable)
        If (Not (Me.tableAddress) Is Nothing) Then
            Me.tableAddress.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals trigger a rebind, which clears the field of a table that has left the set.
    ''' Adds and refreshes are ignored, so a table added later under one of the four names is not
    ''' picked up until InitVars runs for another reason, such as Clone.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' DataSetName and Namespace are the names the set carries when written as or read from XML.
    ''' The tables are added in the order Client, Phone, Email, Address, and that order gives their
    ''' indexes 0 to 3 in Tables.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpClientLetterDataDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientLetterData"
        Me.tableClient = New ClientDataTable()
        MyBase.Tables.Add(Me.tableClient)
        Me.tablePhone = New PhoneDataTable()
        MyBase.Tables.Add(Me.tablePhone)
        Me.tableEmail = New EmailDataTable()
        MyBase.Tables.Add(Me.tableEmail)
        Me.tableAddress = New AddressDataTable()
        MyBase.Tables.Add(Me.tableAddress)
    End Sub

    Partial Public Class ClientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        ''' <summary>
        ''' The table is named before InitClass adds its columns, and "Client" is the name the set's
        ''' InitVars searches for. Renaming it here without changing that lookup would leave the
        ''' Client property Nothing after a clone.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Browsable(False) hides Count from property grids. Rows.Count includes rows marked
        ''' Deleted until AcceptChanges, so a table of three rows with one deleted still reports 3.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is a position in Rows, not a key, and a value outside 0 to Count - 1 throws
        ''' IndexOutOfRangeException. The cast holds because rows of this table are built by
        ''' NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the raw Rows collection as untyped DataRow objects, deleted ones included.
        ''' Reading current values of a Deleted row throws DeletedRowInaccessibleException, so loops
        ''' should check RowState.
        ''' </summary>
        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' After the base copies the schema, InitVars points the clone's column fields at the
        ''' clone's own columns. Without it, the clone's ...Column properties would not refer to its
        ''' own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base DataTable calls CreateInstance when it clones, so the copy is a
        ''' ClientDataTable. Returning a plain DataTable here would make the CType in Clone fail.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientDataTable()
        End Function

        ''' <summary>
        ''' Each ...Column property returns a cached field with no name lookup. That field is only
        ''' valid after InitClass or InitVars has run on this instance.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Public ReadOnly Property GenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property

        Public ReadOnly Property ClientFirstLastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientFirstLastName
            End Get
        End Property

        Public ReadOnly Property ClientLastFirstNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientLastFirstName
            End Get
        End Property

        Public ReadOnly Property DateOfBirthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateOfBirth
            End Get
        End Property

        Public ReadOnly Property ClientAgeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientAge
            End Get
        End Property

        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property

        Public ReadOnly Property OccupationGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupationGUID
            End Get
        End Property

        Public ReadOnly Property OccupationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupation
            End Get
        End Property

        Public ReadOnly Property HealthFundGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthFundGUID
            End Get
        End Property

        Public ReadOnly Property HealthFundColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthFund
            End Get
        End Property

        Public ReadOnly Property HealthFundMemberIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthFundMemberID
            End Get
        End Property

        Public ReadOnly Property MedicareNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareNo
            End Get
        End Property

        ''' <summary>
        ''' The row must come from NewClientRow on this same table and not already be attached.
        ''' Adding raises RowChanging and RowChanged and enforces the table's constraints, and a
        ''' violation throws without adding the row.
        ''' </summary>
        Public Overloads Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow calls NewRowFromBuilder, so the result is a ClientRow holding column defaults. It
        ''' stays detached until AddClientRow.
        ''' </summary>
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow(), ClientRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once, as Delete followed by AcceptChanges would. No
        ''' Deleted state is left for an adapter to send; DataRow.Delete keeps it.
        ''' </summary>
        Public Sub RemoveClientRow(ByVal row As ClientRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Rows.Find matches the value against the table's primary key and returns Nothing when no
        ''' row has that GUID.
        ''' </summary>
        Public Function FindByClientGUID(ByVal clientGUID As System.Guid) As ClientRow
            Return CType(Me.Rows.Find(New Object() {clientGUID}), ClientRow)
        End Function

        ''' <summary>
        ''' The base NewRow, and loading through it, call this method, which makes each row this
        ''' table creates a ClientRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientRow(builder)
        End Function

        ''' <summary>
        ''' Reports ClientRow as the row type, matching what NewRowFromBuilder builds.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientRow)
        End Function
    End Class

    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class PhoneDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' InitClass creates these column fields in the constructor, and InitVars rebinds them by
        ''' name after a clone.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnPhoneGUID As Global.System.Data.DataColumn
        Private columnPhoneNo As Global.System.Data.DataColumn
        Private columnPhoneExtension As Global.System.Data.DataColumn
        Private columnPhoneType As Global.System.Data.DataColumn
        Private columnPrimaryPhone As Global.System.Data.DataColumn
        ''' <summary>
        ''' Each typed event fires right after the matching base DataTable event, from the overrides
        ''' at the end of this class. Handlers therefore receive a PhoneRow without casting.
        ''' </summary>
        Public Event PhoneRowChanged As PhoneRowChangeEventHandler
        Public Event PhoneRowChanging As PhoneRowChangeEventHandler
        Public Event PhoneRowDeleted As PhoneRowChangeEventHandler
        Public Event PhoneRowDeleting As PhoneRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "Phone" must match the name the set's InitVars looks up.
            Me.TableName = "Phone"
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
        ''' Positional, not keyed; use FindByPhoneGUID to locate a row by its identifier.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PhoneRow
            Get
                Return CType(Me.Rows(index), PhoneRow)
            End Get
        End Property

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Rebinding after the base clone keeps the clone's column properties on its own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PhoneDataTable = CType(MyBase.Clone, PhoneDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PhoneDataTable()
        End Function

        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property PhoneGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneGUID
            End Get
        End Property

        Public ReadOnly Property PhoneNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneNo
            End Get
        End Property

        Public ReadOnly Property PhoneExtensionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneExtension
            End Get
        End Property

        Public ReadOnly Property PhoneTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneType
            End Get
        End Property

        Public ReadOnly Property PrimaryPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimaryPhone
            End Get
        End Property

        ''' <summary>
        ''' PhoneGUID is unique and defaults to Guid.Empty. Adding a row whose PhoneGUID matches an
        ''' existing row throws ConstraintException; for example, two new rows added without setting
        ''' PhoneGUID collide on the second Add.
        ''' </summary>
        Public Sub AddPhoneRow(ByVal row As PhoneRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewPhoneRow() As PhoneRow
            Return CType(Me.NewRow(), PhoneRow)
        End Function

        ''' <summary>
        ''' The removed row leaves no Deleted state behind, so a later adapter update sends no
        ''' delete for it.
        ''' </summary>
        Public Sub RemovePhoneRow(ByVal row As PhoneRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Searches the PhoneGUID primary key set in InitClass. Passing Guid.Empty finds a row
        ''' added without its own GUID, if there is one.
        ''' </summary>
        Public Function FindByPhoneGUID(ByVal phoneGUID As System.Guid) As PhoneRow
            Return CType(Me.Rows.Find(New Object() {phoneGUID}), PhoneRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PhoneRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PhoneRow)
        End Function

        ''' <summary>
        ''' Columns(name) returns Nothing for an unknown name, so a copied schema lacking a column
        ''' leaves that field Nothing rather than failing here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnPhoneGUID = MyBase.Columns("PhoneGUID")
            Me.columnPhoneNo = MyBase.Columns("PhoneNo")
            Me.columnPhoneExtension = MyBase.Columns("PhoneExtension")
            Me.columnPhoneType = MyBase.Columns("PhoneType")
            Me.columnPrimaryPhone = MyBase.Columns("PrimaryPhone")
        End Sub

        ''' <summary>
        ''' Columns are added in a fixed order that fixes their ordinal positions. The primary key
        ''' is set last, once PhoneGUID is in the collection.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            ' The client link is nullable, but a new row starts at Guid.Empty rather than DBNull,
            ' so an unlinked phone reads as the empty GUID.
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnPhoneGUID = New Global.System.Data.DataColumn("PhoneGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnPhoneGUID.DefaultValue = Global.System.Guid.Empty
            ' PhoneGUID rejects DBNull and duplicate values, which lets it serve as the primary
            ' key below.
            Me.columnPhoneGUID.AllowDBNull = False
            Me.columnPhoneGUID.Unique = True
            MyBase.Columns.Add(Me.columnPhoneGUID)
            Me.columnPhoneNo = New Global.System.Data.DataColumn("PhoneNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneNo)
            Me.columnPhoneExtension = New Global.System.Data.DataColumn("PhoneExtension", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneExtension)
            Me.columnPhoneType = New Global.System.Data.DataColumn("PhoneType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneType)
            ' PrimaryPhone has no default, so a new row holds DBNull there until set, and reading
            ' it through a typed accessor before that may throw.
            Me.columnPrimaryPhone = New Global.System.Data.DataColumn("PrimaryPhone", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimaryPhone)
            ' Rows.Find in FindByPhoneGUID depends on this key; without it Find throws
            ' MissingPrimaryKeyException.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnPhoneGUID}
        End Sub

        ''' <summary>
        ''' The base call goes first, so plain RowChanged subscribers run before PhoneRowChanged
        ''' ones. The row and action are passed through unchanged.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PhoneRowChanged(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' Runs before the change is committed. An exception from a handler of either the base
        ''' event or PhoneRowChanging aborts the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PhoneRowChanging(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised after a row has been marked Deleted, so handlers cannot read its current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PhoneRowDeleted(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the delete takes effect. An exception from a handler stops the delete.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PhoneRowDeleting(Me, New PhoneRowChangeEvent(CType(e.Row, PhoneRow), e.Action))
        End Sub
    End Class

    Partial Public Class PhoneRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class EmailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' These column fields are set by InitClass during construction and refreshed by name in
        ''' InitVars.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnEmailGUID As Global.System.Data.DataColumn
        Private columnEmailAddress As Global.System.Data.DataColumn
        Private columnPrimaryEmail As Global.System.Data.DataColumn
        ''' <summary>
        ''' Each typed event is raised by the matching override below, after the base DataTable
        ''' event, with the row cast to EmailRow.
        ''' </summary>
        Public Event EmailRowChanged As EmailRowChangeEventHandler
        Public Event EmailRowChanging As EmailRowChangeEventHandler
        Public Event EmailRowDeleted As EmailRowChangeEventHandler
        Public Event EmailRowDeleting As EmailRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The set's InitVars finds this table through the name "Email".
            Me.TableName = "Email"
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
        ''' The index is a position in Rows, not the EmailGUID. An index outside 0 to Count - 1
        ''' throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As EmailRow
            Get
                Return CType(Me.Rows(index), EmailRow)
            End Get
        End Property

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The clone's column fields are rebound to its own columns before it is returned.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As EmailDataTable = CType(MyBase.Clone, EmailDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EmailDataTable()
        End Function

        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property EmailGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailGUID
            End Get
        End Property

        Public ReadOnly Property EmailAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailAddress
            End Get
        End Property

        Public ReadOnly Property PrimaryEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimaryEmail
            End Get
        End Property

        ''' <summary>
        ''' EmailGUID is unique and defaults to Guid.Empty, so a second new row added without a GUID
        ''' of its own fails with ConstraintException.
        ''' </summary>
        Public Sub AddEmailRow(ByVal row As EmailRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewEmailRow() As EmailRow
            Return CType(Me.NewRow(), EmailRow)
        End Function

        ''' <summary>
        ''' Detaches the row at once with no Deleted state, unlike EmailRow.Delete, so an adapter
        ''' sees nothing to delete.
        ''' </summary>
        Public Sub RemoveEmailRow(ByVal row As EmailRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EmailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EmailRow)
        End Function

        ''' <summary>
        ''' Looks each column up by name; an absent name gives Nothing for that field.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnEmailGUID = MyBase.Columns("EmailGUID")
            Me.columnEmailAddress = MyBase.Columns("EmailAddress")
            Me.columnPrimaryEmail = MyBase.Columns("PrimaryEmail")
        End Sub

        ''' <summary>
        ''' Builds the four columns in order and makes EmailGUID the primary key.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            ' The client link defaults to Guid.Empty and still accepts DBNull.
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnEmailGUID = New Global.System.Data.DataColumn("EmailGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnEmailGUID.DefaultValue = Global.System.Guid.Empty
            ' Non-null and unique, so each row needs its own EmailGUID before a second row can be
            ' added.
            Me.columnEmailGUID.AllowDBNull = False
            Me.columnEmailGUID.Unique = True
            MyBase.Columns.Add(Me.columnEmailGUID)
            Me.columnEmailAddress = New Global.System.Data.DataColumn("EmailAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailAddress)
            ' PrimaryEmail starts as DBNull on new rows, since no default is set.
            Me.columnPrimaryEmail = New Global.System.Data.DataColumn("PrimaryEmail", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimaryEmail)
            ' The key lets Rows.Find look rows up by EmailGUID.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnEmailGUID}
        End Sub

        ''' <summary>
        ''' The base event fires first, then EmailRowChanged with the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent EmailRowChanged(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change takes effect. A handler that throws cancels the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent EmailRowChanging(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent EmailRowDeleted(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the delete. A handler that throws stops the delete and leaves the row as
        ''' it was.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent EmailRowDeleting(Me, New EmailRowChangeEvent(CType(e.Row, EmailRow), e.Action))
        End Sub
    End Class

    Partial Public Class EmailRow
        Inherits Global.System.Data.DataRow
    End Class

    Partial Public Class AddressDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' InitClass creates these column fields and InitVars rebinds them by name after a clone.
        ''' </summary>
        Private columnClientGUID As Global.System.Data.DataColumn
        Private columnAddressGUID As Global.System.Data.DataColumn
        Private columnAddressLine1 As Global.System.Data.DataColumn
        Private columnAddressLine2 As Global.System.Data.DataColumn
        Private columnPostcode As Global.System.Data.DataColumn
        Private columnSuburb As Global.System.Data.DataColumn
        Private columnStateRegion As Global.System.Data.DataColumn
        ''' <summary>
        ''' These typed events are raised by the overrides below, each after the matching base
        ''' event, with the row as AddressRow.
        ''' </summary>
        Public Event AddressRowChanged As AddressRowChangeEventHandler
        Public Event AddressRowChanging As AddressRowChangeEventHandler
        Public Event AddressRowDeleted As AddressRowChangeEventHandler
        Public Event AddressRowDeleting As AddressRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "Address" must match the name the set's InitVars searches for.
            Me.TableName = "Address"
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
        ''' Looks up by position in Rows; out of range throws IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AddressRow
            Get
                Return CType(Me.Rows(index), AddressRow)
            End Get
        End Property

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' InitVars binds the clone's column fields to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AddressDataTable = CType(MyBase.Clone, AddressDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AddressDataTable()
        End Function

        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AddressGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressGUID
            End Get
        End Property

        Public ReadOnly Property AddressLine1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        Public ReadOnly Property AddressLine2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        Public ReadOnly Property PostcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostcode
            End Get
        End Property

        Public ReadOnly Property SuburbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuburb
            End Get
        End Property

        Public ReadOnly Property StateRegionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        ''' <summary>
        ''' AddressGUID is unique with an Empty default, so adding two rows that both keep
        ''' Guid.Empty throws ConstraintException on the second.
        ''' </summary>
        Public Sub AddAddressRow(ByVal row As AddressRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewAddressRow() As AddressRow
            Return CType(Me.NewRow(), AddressRow)
        End Function

        ''' <summary>
        ''' Detaching this way leaves no Deleted row behind for an adapter to act on.
        ''' </summary>
        Public Sub RemoveAddressRow(ByVal row As AddressRow)
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AddressRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AddressRow)
        End Function

        ''' <summary>
        ''' An unknown column name yields Nothing for that field instead of an exception.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAddressGUID = MyBase.Columns("AddressGUID")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
        End Sub

        ''' <summary>
        ''' Seven columns are added in order, and AddressGUID becomes the primary key once all are
        ''' present.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New Global.System.Data.DataColumn("ClientGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            ' New rows start linked to Guid.Empty, not DBNull.
            Me.columnClientGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAddressGUID = New Global.System.Data.DataColumn("AddressGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnAddressGUID.DefaultValue = Global.System.Guid.Empty
            ' Non-null and unique, which the primary key below relies on.
            Me.columnAddressGUID.AllowDBNull = False
            Me.columnAddressGUID.Unique = True
            MyBase.Columns.Add(Me.columnAddressGUID)
            Me.columnAddressLine1 = New Global.System.Data.DataColumn("AddressLine1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddressLine1)
            Me.columnAddressLine2 = New Global.System.Data.DataColumn("AddressLine2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddressLine2)
            ' Postcode is stored as String, so a value such as 0800 keeps its leading zero.
            Me.columnPostcode = New Global.System.Data.DataColumn("Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostcode)
            Me.columnSuburb = New Global.System.Data.DataColumn("Suburb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuburb)
            Me.columnStateRegion = New Global.System.Data.DataColumn("StateRegion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStateRegion)
            ' Makes AddressGUID the key that Rows.Find searches.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnAddressGUID}
        End Sub

        ''' <summary>
        ''' The base event runs first, then AddressRowChanged with the same row and action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AddressRowChanged(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception from a handler of either changing event aborts the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AddressRowChanging(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' By the time this runs the row is marked Deleted and its current values cannot be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AddressRowDeleted(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the delete; a handler that throws keeps the row.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AddressRowDeleting(Me, New AddressRowChangeEvent(CType(e.Row, AddressRow), e.Action))
        End Sub
    End Class

    Partial Public Class AddressRow
        Inherits Global.System.Data.DataRow
    End Class

End Class
End Namespace
