Option Strict Off
Option Explicit On

Namespace MPBF
<Serializable()> _
Public Class CountriesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Set by InitClass when the schema is built and by InitVars afterwards; it becomes Nothing
    ''' once no table named Countries remains in the set.
    ''' </summary>
    Private tableCountries As CountriesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Countries() As CountriesDataTable
        Get
            Return Me.tableCountries
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass has added the table, so that first add never
        ' reaches SchemaChanged; only later changes to the Tables or Relations collections do.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Passing False tells the base constructor not to build the schema, so this constructor picks
    ''' the path from the payload format.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            ' For binary payloads the base has already restored the table, and the table's own
            ' deserialization constructor has bound its columns, so only the set's field is
            ' re-bound here.
            Me.InitVars(False)
        Else
            ' For other payloads the schema must exist before GetSerializationData can load the
            ' serialized data into it.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Builds the same schema as the public constructor whenever the base class asks the derived
    ''' set to initialize itself.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The copy made by the base has its own table objects, so InitVars re-binds its cached
    ''' references; otherwise the copy's Countries property would not return the copy's table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As CountriesDataSet = CType(MyBase.Clone, CountriesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps designer serialization off the
    ''' raw collections; the table is written through the Countries property, which is marked for
    ''' content serialization.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' The table is found by name, so a missing table leaves the field Nothing and skips column
    ''' binding. A table of that name but of another type makes the cast throw. Passing False binds
    ''' only the set's field.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCountries = CType(MyBase.Tables("Countries"), CountriesDataTable)
        If (initTable = True) AndAlso (Not (Me.tableCountries) Is Nothing) Then
            Me.tableCountries.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals re-bind, so removing the Countries table makes the Countries property return
    ''' Nothing rather than a table that is no longer in the set.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the set, sets its XML namespace and adds one new, empty Countries table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "CountriesDataSet"
        Me.Namespace = "http://www.tempuri.org/Countries"
        Me.tableCountries = New CountriesDataTable()
        MyBase.Tables.Add(Me.tableCountries)
    End Sub
    ''' <summary>
    ''' Signature shared by the table's four typed row events.
    ''' </summary>
    Public Delegate Sub CountriesRowChangeEventHandler(ByVal sender As Object, ByVal e As CountriesRowChangeEvent)

    ''' <summary>
    ''' Typed table whose rows are CountriesRow instances, because NewRowFromBuilder and GetRowType
    ''' make the base class create and report that row type.
    ''' </summary>
    <Serializable()> Public Class CountriesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Each typed row accessor reaches its value through these column references; InitVars
        ''' refreshes them by column name.
        ''' </summary>
        Private columnCountryID As DataColumn
        Private columnCountry As DataColumn
        Private columnCountryCode As DataColumn

        Public Event CountriesRowChanged As CountriesRowChangeEventHandler
        Public Event CountriesRowChanging As CountriesRowChangeEventHandler
        Public Event CountriesRowDeleted As CountriesRowChangeEventHandler
        Public Event CountriesRowDeleting As CountriesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Countries"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns, so only the cached fields need binding.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is a position in Rows, not a CountryID; use FindByCountryID for key lookups.
        ''' An out-of-range position throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CountriesRow
            Get
                Return CType(Me.Rows(index), CountriesRow)
            End Get
        End Property

        Public ReadOnly Property CountryIDColumn() As DataColumn
            Get
                Return Me.columnCountryID
            End Get
        End Property

        Public ReadOnly Property CountryColumn() As DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property

        Public ReadOnly Property CountryCodeColumn() As DataColumn
            Get
                Return Me.columnCountryCode
            End Get
        End Property

        ''' <summary>
        ''' For Each walks Rows in positional order and yields CountriesRow objects typed as Object,
        ''' including rows that are marked deleted but not yet accepted.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' As with the data set's Clone, the copied table's column fields must be re-bound by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As CountriesDataTable = CType(MyBase.Clone, CountriesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adding a row whose CountryID already exists violates the primary key and throws, and so
        ''' does adding a row that already belongs to a table.
        ''' </summary>
        Public Overloads Sub AddCountriesRow(ByVal row As CountriesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Uses the primary key set in InitClass and returns Nothing when no row matches, for
        ''' example FindByCountryID(5) on a table holding only the IDs -1 and -2.
        ''' </summary>
        Public Function FindByCountryID(ByVal countryID As Integer) As CountriesRow
            Return CType(Me.Rows.Find(New Object() {countryID}), CountriesRow)
        End Function

        ''' <summary>
        ''' The returned row is detached; it joins the table only when passed to AddCountriesRow.
        ''' </summary>
        Public Function NewCountriesRow() As CountriesRow
            Return CType(Me.NewRow, CountriesRow)
        End Function

        Public Sub RemoveCountriesRow(ByVal row As CountriesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The base calls this for every row it creates, which is why the casts to CountriesRow
        ''' elsewhere hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CountriesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CountriesRow)
        End Function

        Friend Sub InitVars()
            Me.columnCountryID = MyBase.Columns("CountryID")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnCountryCode = MyBase.Columns("CountryCode")
        End Sub

        Private Sub InitClass()
            Me.columnCountryID = New DataColumn("CountryID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnCountryID.AllowDBNull = False
            Me.columnCountryID.AutoIncrement = True
            Me.columnCountryID.AutoIncrementSeed = -1
            Me.columnCountryID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnCountryID)
            Me.columnCountry = New DataColumn("Country", GetType(System.String), Nothing, MappingType.Element)
            ' Assigning a string longer than 20 characters throws an ArgumentException.
            Me.columnCountry.MaxLength = 20
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnCountryCode = New DataColumn("CountryCode", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCountryCode)
            ' The key makes CountryID unique and is what Rows.Find in FindByCountryID searches.
            Me.PrimaryKey = New DataColumn() {Me.columnCountryID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so subscribers to the plain RowChanged event are notified
        ''' before the typed event; the three overrides below keep the same order.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CountriesRowChanged(Me, New CountriesRowChangeEvent(CType(e.Row, CountriesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CountriesRowChanging(Me, New CountriesRowChangeEvent(CType(e.Row, CountriesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CountriesRowDeleted(Me, New CountriesRowChangeEvent(CType(e.Row, CountriesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CountriesRowDeleting(Me, New CountriesRowChangeEvent(CType(e.Row, CountriesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed wrapper over a DataRow; each accessor goes through the column objects of its owning
    ''' table.
    ''' </summary>
    Public Class CountriesRow
        Inherits DataRow
        ''' <summary>
        ''' Cached once at construction, so accessors rely on that table's column fields being
        ''' bound.
        ''' </summary>
        Private tableCountries As CountriesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableCountries = CType(Me.Table, CountriesDataTable)
        End Sub

        ''' <summary>
        ''' This getter has no DBNull handling, unlike the Country and CountryCode getters; its
        ''' column is declared non-null.
        ''' </summary>
        Public Property CountryID() As Integer
            Get
                Return CType(Me(Me.tableCountries.CountryIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCountries.CountryIDColumn) = value
            End Set
        End Property

        Public Function IsCountryIDNull() As Boolean
            Return Me.IsNull(Me.tableCountries.CountryIDColumn)
        End Function

        Public Sub SetCountryIDNull()
            Me(Me.tableCountries.CountryIDColumn) = System.Convert.DBNull
        End Sub

        Public Property Country() As String
            Get
                ' A DBNull value makes CType throw InvalidCastException, which is re-thrown as
                ' StrongTypingException. Call IsCountryNull first to avoid it.
                Try
                    Return CType(Me(Me.tableCountries.CountryColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Country because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCountries.CountryColumn) = value
            End Set
        End Property

        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.tableCountries.CountryColumn)
        End Function

        Public Sub SetCountryNull()
            Me(Me.tableCountries.CountryColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The column allows DBNull, which cannot become an Integer, so check IsCountryCodeNull
        ''' before reading; otherwise this getter throws StrongTypingException.
        ''' </summary>
        Public Property CountryCode() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCountries.CountryCodeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CountryCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCountries.CountryCodeColumn) = value
            End Set
        End Property

        Public Function IsCountryCodeNull() As Boolean
            Return Me.IsNull(Me.tableCountries.CountryCodeColumn)
        End Function

        Public Sub SetCountryCodeNull()
            Me(Me.tableCountries.CountryCodeColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the typed row events: the affected row and the DataRowAction reported by the
    ''' base event, for example Add or Delete.
    ''' </summary>
    Public Class CountriesRowChangeEvent
        Inherits EventArgs
        Private eventRow As CountriesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As CountriesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CountriesRow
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
