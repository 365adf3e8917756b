' Holds one typed table of location rows (name, two address lines, phone, email, fax, postcode,
' suburb and state values) as a DataSet subclass that callers fill and read through strongly typed
' members. The dataset creates its table in InitClass and caches a reference to it; InitVars
' re-reads that reference by table name after cloning or after a table or relation is removed. The
' nested table builds its twelve columns once, caches each column object, and overrides row
' creation so the rows it makes are LocationsRow objects. The row class reads and writes values
' through those cached columns. The table's row-change overrides re-raise each base event as a
' typed event carrying that row.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Locations table, filled by the InvoicePaymentPrintLocationDataAdapter of 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class InvoicePaymentPrintLocationDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the Locations table, returned directly by the Locations property.
    ''' InitVars keeps it in step with Tables, and it becomes Nothing if the table is removed.
    ''' </summary>
    Private tableLocations As LocationsDataTable

    ''' <summary>
    ''' Content visibility makes the designer serializer write out the table's contents through this
    ''' read-only property instead of assigning a new table to it.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Locations() As LocationsDataTable
        Get
            Return Me.tableLocations
        End Get
    End Property

    ''' <summary>
    ''' The schema is built between BeginInit and EndInit, so the dataset is still initializing
    ''' while the Locations table is created and added.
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
    ''' DataSet.Clone copies structure but no rows, so the clone's Locations table starts empty. The
    ''' result is typed as DataSet, so callers cast it back to InvoicePaymentPrintLocationDataSet to
    ''' reach Locations.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As InvoicePaymentPrintLocationDataSet = CType(MyBase.Clone, InvoicePaymentPrintLocationDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by the name Locations. If no such table exists, the field becomes
    ''' Nothing. If a table of that name is not a LocationsDataTable, the cast throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableLocations = CType(Me.Tables("Locations"), LocationsDataTable)
        ' Column caching runs only when the table was found, so after a removal the Locations
        ' property returns Nothing instead of this method failing.
        If (Not (Me.tableLocations) Is Nothing) Then
            Me.tableLocations.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Wired to both the Tables and Relations collections; Add and Refresh actions are ignored and
    ''' only a removal re-syncs the field. Example: after Tables.Remove("Locations"), InitVars finds
    ''' no table and Locations then returns Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the name and namespace that DataSet writes into XML and expects when reading it back,
    ''' then creates and adds the single table the Locations property exposes.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "InvoicePaymentPrintLocationDataSet"
        Me.Namespace = "http://www.tempuri.org/InvoicePaymentPrintLocation"
        Me.tableLocations = New LocationsDataTable()
        Me.Tables.Add(Me.tableLocations)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events; the argument carries the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub LocationsRowChangeEventHandler(ByVal sender As Object, ByVal e As LocationsRowChangeEvent)

    ''' <summary>
    ''' Column creation runs once in the constructor, and InitVars re-caches the columns by name for
    ''' clones. The IEnumerable implementation returns the base row enumerator, so For Each yields
    ''' LocationsRow objects typed as Object.
    ''' </summary>
    <Serializable()> Public Class LocationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' These fields are set by InitClass for a new table and by InitVars for a clone. Every
        ''' typed accessor on the table and the row reads through them.
        ''' </summary>
        Private columnLocationID As DataColumn
        Private columnLocation As DataColumn
        Private columnLocationAddressLine1 As DataColumn
        Private columnLocationAddressLine2 As DataColumn
        Private columnLocationPhone As DataColumn
        Private columnLocationEmail As DataColumn
        Private columnLocationFax As DataColumn
        Private columnPostcodeGUID As DataColumn
        Private columnPostcode As DataColumn
        Private columnSuburb As DataColumn
        Private columnStateID As DataColumn
        Private columnStateRegion As DataColumn

        ''' <summary>
        ''' Raised from the On* overrides below, after the matching base DataTable event, with the
        ''' row already cast to LocationsRow.
        ''' </summary>
        Public Event LocationsRowChanged As LocationsRowChangeEventHandler
        Public Event LocationsRowChanging As LocationsRowChangeEventHandler
        Public Event LocationsRowDeleted As LocationsRowChangeEventHandler
        Public Event LocationsRowDeleting As LocationsRowChangeEventHandler

        ''' <summary>
        ''' TableName is set before the columns are built, and the dataset's InitVars depends on
        ''' exactly the name Locations when it looks the table up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Locations"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Browsable(False) hides Count from property grids. It reports Rows.Count, which still
        ''' includes rows marked Deleted until AcceptChanges removes them.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer: table(i) returns row i cast to LocationsRow. An index outside 0 to
        ''' Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As LocationsRow
            Get
                Return CType(Me.Rows(index), LocationsRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone makes the new table through CreateInstance and copies the column schema
        ''' but not the rows. InitVars then points the cached fields at the columns the clone
        ''' actually holds.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As LocationsDataTable = CType(MyBase.Clone, LocationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Ensures that base operations which create a table of the same kind, such as Clone,
        ''' produce a LocationsDataTable instead of a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New LocationsDataTable()
        End Function

        ''' <summary>
        ''' The Column properties hand out the cached DataColumn objects. The row class indexes by
        ''' column object, so no name lookup happens on each read or write.
        ''' </summary>
        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.columnLocationID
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

        Public ReadOnly Property PostcodeGUIDColumn() As DataColumn
            Get
                Return Me.columnPostcodeGUID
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

        Public ReadOnly Property StateIDColumn() As DataColumn
            Get
                Return Me.columnStateID
            End Get
        End Property

        Public ReadOnly Property StateRegionColumn() As DataColumn
            Get
                Return Me.columnStateRegion
            End Get
        End Property

        ''' <summary>
        ''' The row must come from NewLocationsRow on this table. The base collection throws if the
        ''' row already belongs to this table or to another one.
        ''' </summary>
        Public Overloads Sub AddLocationsRow(ByVal row As LocationsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The cast succeeds because NewRow is routed through NewRowFromBuilder. The new row is
        ''' detached, and every column holds DBNull until it is set.
        ''' </summary>
        Public Function NewLocationsRow() As LocationsRow
            Return CType(Me.NewRow(), LocationsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection outright instead of marking it Deleted,
        ''' so no pending delete is left for an adapter's Update.
        ''' </summary>
        Public Sub RemoveLocationsRow(ByVal row As LocationsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row built for this table, by NewRow or while rows are loaded into it, is created
        ''' here as a LocationsRow; the casts in Item, NewLocationsRow and the event overrides rely
        ''' on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LocationsRow(builder)
        End Function

        ''' <summary>
        ''' Reports LocationsRow as the row class to the base table, which uses it when it builds
        ''' arrays of its rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(LocationsRow)
        End Function

        ''' <summary>
        ''' Each column is re-read by name, so a column renamed in InitClass must be renamed here
        ''' too. Otherwise its field becomes Nothing and the matching accessors fail when used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnLocationID = MyBase.Columns("LocationID")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnLocationAddressLine1 = MyBase.Columns("LocationAddressLine1")
            Me.columnLocationAddressLine2 = MyBase.Columns("LocationAddressLine2")
            Me.columnLocationPhone = MyBase.Columns("LocationPhone")
            Me.columnLocationEmail = MyBase.Columns("LocationEmail")
            Me.columnLocationFax = MyBase.Columns("LocationFax")
            Me.columnPostcodeGUID = MyBase.Columns("PostcodeGUID")
            Me.columnPostcode = MyBase.Columns("Postcode")
            Me.columnSuburb = MyBase.Columns("Suburb")
            Me.columnStateID = MyBase.Columns("StateID")
            Me.columnStateRegion = MyBase.Columns("StateRegion")
        End Sub

        ''' <summary>
        ''' Builds the twelve columns in a fixed order. None sets AllowDBNull to False, a default, a
        ''' key or an expression, so every column accepts DBNull and duplicate LocationID values are
        ''' not rejected.
        ''' </summary>
        Private Sub InitClass()
            Me.columnLocationID = New DataColumn("LocationID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnLocationID.Caption = "Location ID"
            Me.Columns.Add(Me.columnLocationID)
            ' Location gets MaxLength 50 but no caption, so its caption stays the column name.
            ' Assigning a 51-character value throws, while 50 characters is accepted.
            Me.columnLocation = New DataColumn("Location", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocation.MaxLength = 50
            Me.Columns.Add(Me.columnLocation)
            ' Both address lines are limited to 200 characters by the column; a longer value is
            ' rejected on assignment, not trimmed.
            Me.columnLocationAddressLine1 = New DataColumn("LocationAddressLine1", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationAddressLine1.Caption = "Location Address Line1"
            Me.columnLocationAddressLine1.MaxLength = 200
            Me.Columns.Add(Me.columnLocationAddressLine1)
            Me.columnLocationAddressLine2 = New DataColumn("LocationAddressLine2", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationAddressLine2.Caption = "Location Address Line2"
            Me.columnLocationAddressLine2.MaxLength = 200
            Me.Columns.Add(Me.columnLocationAddressLine2)
            ' Phone and fax hold at most 14 characters, so a longer formatted number throws on
            ' assignment.
            Me.columnLocationPhone = New DataColumn("LocationPhone", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationPhone.Caption = "Location Phone"
            Me.columnLocationPhone.MaxLength = 14
            Me.Columns.Add(Me.columnLocationPhone)
            Me.columnLocationEmail = New DataColumn("LocationEmail", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationEmail.Caption = "Location Email"
            Me.columnLocationEmail.MaxLength = 50
            Me.Columns.Add(Me.columnLocationEmail)
            Me.columnLocationFax = New DataColumn("LocationFax", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLocationFax.Caption = "Location Fax"
            Me.columnLocationFax.MaxLength = 14
            Me.Columns.Add(Me.columnLocationFax)
            ' PostcodeGUID is a Guid column kept alongside the Postcode and Suburb text. Nothing
            ' in the table ties one to the other.
            Me.columnPostcodeGUID = New DataColumn("PostcodeGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnPostcodeGUID.Caption = "Postcode GUID"
            Me.Columns.Add(Me.columnPostcodeGUID)
            ' Postcode and Suburb have no caption or MaxLength, so their caption is the column
            ' name and their length is not limited by the table.
            Me.columnPostcode = New DataColumn("Postcode", GetType(System.String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnPostcode)
            Me.columnSuburb = New DataColumn("Suburb", GetType(System.String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnSuburb)
            ' StateID is an Int32 column stored separately from the StateRegion text.
            Me.columnStateID = New DataColumn("StateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnStateID.Caption = "State ID"
            Me.Columns.Add(Me.columnStateID)
            Me.columnStateRegion = New DataColumn("StateRegion", GetType(System.String), Nothing, MappingType.Element)
            Me.columnStateRegion.Caption = "State Region"
            Me.Columns.Add(Me.columnStateRegion)
        End Sub

        ''' <summary>
        ''' The base call runs first, so handlers of the untyped RowChanged event see the change
        ''' before LocationsRowChanged is raised.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LocationsRowChanged(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub

        ''' <summary>
        ''' If a base RowChanging handler throws, the exception leaves before the typed event is
        ''' raised and the proposed change is not applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LocationsRowChanging(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised after the row is marked Deleted. At that point, reading its values through the
        ''' typed properties fails because a deleted row has no current version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LocationsRowDeleted(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, so typed handlers can still read its values
        ''' here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LocationsRowDeleting(Me, New LocationsRowChangeEvent(CType(e.Row, LocationsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' The constructor is Friend and takes the builder the base table supplies, so rows come only
    ''' from the table's NewRowFromBuilder.
    ''' </summary>
    Public Class LocationsRow
        Inherits DataRow
        ''' <summary>
        ''' The typed table reference is cast once in the constructor, and every property reaches
        ''' its column through it.
        ''' </summary>
        Private tableLocations As LocationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableLocations = CType(Me.Table, LocationsDataTable)
        End Sub

        ''' <summary>
        ''' Getter pattern used by all twelve properties: the stored value is cast to the property
        ''' type. When the column holds DBNull, the cast throws InvalidCastException, which is
        ''' rethrown as StrongTypingException; call IsLocationIDNull first when the value may be
        ''' empty.
        ''' </summary>
        Public Property LocationID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableLocations.LocationIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Assigning goes through the DataRow indexer, so row-change events fire and the
                ' row's state changes as for any edit.
                Me(Me.tableLocations.LocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True when this row's current LocationID is DBNull, as on a new row before it is set.
        ''' </summary>
        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull rather than zero, so the next read of LocationID throws until a value is
        ''' assigned.
        ''' </summary>
        Public Sub SetLocationIDNull()
            Me(Me.tableLocations.LocationIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Location() As String
            Get
                Try
                    ' DBNull does not convert to String, so an empty Location makes the getter
                    ' throw rather than return Nothing.
                    Return CType(Me(Me.tableLocations.LocationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Location because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The column's MaxLength of 50 is enforced on this assignment.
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
                    Return CType(Me(Me.tableLocations.LocationAddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationAddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Limited to 200 characters by the column, the same as LocationAddressLine2.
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
                    Return CType(Me(Me.tableLocations.LocationAddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationAddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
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
                    Return CType(Me(Me.tableLocations.LocationPhoneColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationPhone because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Limited to 14 characters by the column.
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
                    Return CType(Me(Me.tableLocations.LocationEmailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationEmail because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Limited to 50 characters; no format check is made on the text.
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
                    Return CType(Me(Me.tableLocations.LocationFaxColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationFax because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLocations.LocationFaxColumn) = value
            End Set
        End Property

        Public Function IsLocationFaxNull() As Boolean
            Return Me.IsNull(Me.tableLocations.LocationFaxColumn)
        End Function

        Public Sub SetLocationFaxNull()
            Me(Me.tableLocations.LocationFaxColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guid getter: a DBNull value throws StrongTypingException, so test IsPostcodeGUIDNull
        ''' before reading.
        ''' </summary>
        Public Property PostcodeGUID() As System.Guid
            Get
                Try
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
            Return Me.IsNull(Me.tableLocations.PostcodeGUIDColumn)
        End Function

        Public Sub SetPostcodeGUIDNull()
            Me(Me.tableLocations.PostcodeGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Postcode() As String
            Get
                Try
                    ' Postcode has no length limit in this table and is read as stored text.
                    Return CType(Me(Me.tableLocations.PostcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Postcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLocations.PostcodeColumn) = value
            End Set
        End Property

        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.tableLocations.PostcodeColumn)
        End Function

        Public Sub SetPostcodeNull()
            Me(Me.tableLocations.PostcodeColumn) = System.Convert.DBNull
        End Sub

        Public Property Suburb() As String
            Get
                Try
                    Return CType(Me(Me.tableLocations.SuburbColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Suburb because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLocations.SuburbColumn) = value
            End Set
        End Property

        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.tableLocations.SuburbColumn)
        End Function

        Public Sub SetSuburbNull()
            Me(Me.tableLocations.SuburbColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 getter: DBNull throws rather than yielding 0. StateID is not looked up from
        ''' StateRegion or the other way round.
        ''' </summary>
        Public Property StateID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableLocations.StateIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableLocations.StateIDColumn) = value
            End Set
        End Property

        Public Function IsStateIDNull() As Boolean
            Return Me.IsNull(Me.tableLocations.StateIDColumn)
        End Function

        Public Sub SetStateIDNull()
            Me(Me.tableLocations.StateIDColumn) = System.Convert.DBNull
        End Sub

        Public Property StateRegion() As String
            Get
                Try
                    Return CType(Me(Me.tableLocations.StateRegionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateRegion because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLocations.StateRegionColumn) = value
            End Set
        End Property

        Public Function IsStateRegionNull() As Boolean
            Return Me.IsNull(Me.tableLocations.StateRegionColumn)
        End Function

        ''' <summary>
        ''' Clears only the region text to DBNull; StateID keeps its value.
        ''' </summary>
        Public Sub SetStateRegionNull()
            Me(Me.tableLocations.StateRegionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed events: the row that changed and the DataRowAction reported by
    ''' the base table, such as Add, Change or Delete.
    ''' </summary>
    Public Class LocationsRowChangeEvent
        Inherits EventArgs
        Private eventRow As LocationsRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores both arguments as given. The table passes the row cast to LocationsRow and
        ''' e.Action unchanged.
        ''' </summary>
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
