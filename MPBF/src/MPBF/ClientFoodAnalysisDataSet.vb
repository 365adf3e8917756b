' Provides a strongly typed ADO.NET DataSet with one table, ClientFoodAnalysis, keyed by a
' non-null Guid, with one Decimal quantity, a food name, a long run of Decimal analysis columns,
' and Guid, Int32 and String link columns. The DataSet caches its table, the table caches each
' column, and each row caches its table, so typed accessors avoid name lookups. InitClass fills
' those caches when the schema is built fresh, and the InitVars methods refill them after
' deserialization, Clone, or removal from the Tables or Relations collections. Every row built by
' the table receives a new Guid key in its constructor, and row changes from the base DataTable
' are re-raised as typed events.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Marked Serializable so it can travel by binary serialization; the protected constructor below
''' handles both binary and XML payloads.
''' </summary>
<Serializable()> _
Public Class ClientFoodAnalysisDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the only table. It is Nothing only after a removal from Tables has left
    ''' no table named ClientFoodAnalysis.
    ''' </summary>
    Private tableClientFoodAnalysis As ClientFoodAnalysisDataTable

    ''' <summary>
    ''' Content visibility tells the designer to serialize the table through this typed property;
    ''' ShouldSerializeTables returning False keeps it from also being written through the raw
    ''' Tables collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ClientFoodAnalysis() As ClientFoodAnalysisDataTable
        Get
            Return Me.tableClientFoodAnalysis
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema inside BeginInit/EndInit, then attaches SchemaChanged to both collections.
    ''' The handlers are added after InitClass has added the table, so that initial add does not
    ''' reach SchemaChanged.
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
    ''' The False argument stops the base constructor from creating the schema itself, leaving this
    ''' constructor to choose how to restore it.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In binary format the base constructor has already restored the tables, so only the
        ' cached table field is re-read; passing False leaves the table's own column fields as
        ' they are.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
        Else
            ' For non-binary payloads the typed schema must exist first, because
            ' GetSerializationData loads the serialized content into the tables InitClass has just
            ' created.
            Me.InitClass()
            Me.GetSerializationData(info, context)
        End If
        ' Handlers are attached on both branches so later removals keep the cached table field
        ' current.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
    End Sub

    ''' <summary>
    ''' Rebuilds the typed schema inside BeginInit/EndInit like the public constructor, but attaches
    ''' no SchemaChanged handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type, but the copy's cached
    ''' field still refers to nothing useful until InitVars binds it to the copy's own table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ClientFoodAnalysisDataSet = CType(MyBase.Clone, ClientFoodAnalysisDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designer serialization from writing the Tables collection directly;
    ''' the typed property above is the serialized view.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Relations are not serialized through the raw collection either; InitClass creates none.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Shorthand that refreshes both the table reference and that table's column references.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by the fixed name "ClientFoodAnalysis", so a renamed or removed table
    ''' leaves the field as Nothing.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableClientFoodAnalysis = CType(MyBase.Tables("ClientFoodAnalysis"), ClientFoodAnalysisDataTable)
        ' The Nothing check lets a refresh after the table has been removed finish quietly instead
        ' of failing on a missing table.
        If (initTable = True) AndAlso (Not (Me.tableClientFoodAnalysis) Is Nothing) Then
            Me.tableClientFoodAnalysis.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions trigger a refresh; after removing a relation the table reference is
    ''' simply re-read and stays the same, while after removing the table it becomes Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Creates the one table and registers it with the base collection; the cached field and the
    ''' collection entry must refer to the same instance.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ClientFoodAnalysisDataSet"
        ' Sets the XML namespace used when this DataSet is written as XML or as an XML schema.
        Me.Namespace = "http://www.tempuri.org/ClientFoodAnalysis"
        Me.tableClientFoodAnalysis = New ClientFoodAnalysisDataTable()
        MyBase.Tables.Add(Me.tableClientFoodAnalysis)
    End Sub
    ''' <summary>
    ''' Signature shared by the four typed row events; the args carry the typed row rather than a
    ''' plain DataRow.
    ''' </summary>
    Public Delegate Sub ClientFoodAnalysisRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientFoodAnalysisRowChangeEvent)

    ''' <summary>
    ''' Typed table nested in the DataSet. Rows enumerate and index as ClientFoodAnalysisRow because
    ''' NewRowFromBuilder and GetRowType both return that type.
    ''' </summary>
    <Serializable()> Public Class ClientFoodAnalysisDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One cached DataColumn per schema column, in the order InitClass adds them. These are
        ''' filled either by InitClass or by InitVars, and every typed row accessor reads through
        ''' them.
        ''' </summary>
        Private columnClientFoodAnalysisGUID As DataColumn
        Private columnServeQty As DataColumn
        ''' <summary>
        ''' FoodName is the only String column before the Decimal run; from MOIS through SODIUM
        ''' every column is Decimal.
        ''' </summary>
        Private columnFoodName As DataColumn
        Private columnMOIS As DataColumn
        Private columnENERGY As DataColumn
        Private columnENERGYDF As DataColumn
        Private columnPROT As DataColumn
        Private columnFAT As DataColumn
        Private columnCHO As DataColumn
        Private columnTOTSUG As DataColumn
        Private columnSTARCH As DataColumn
        Private columnP As DataColumn
        Private columnRET As DataColumn
        Private columnDFUN As DataColumn
        Private columnCHOL As DataColumn
        Private columnK As DataColumn
        Private columnCA As DataColumn
        Private columnMG As DataColumn
        Private columnFE As DataColumn
        Private columnZN As DataColumn
        Private columnRETEQ As DataColumn
        Private columnBCAREQ As DataColumn
        Private columnB1 As DataColumn
        Private columnB2 As DataColumn
        Private columnNIACEQ As DataColumn
        Private columnB3 As DataColumn
        Private columnNIACDER As DataColumn
        Private columnFOLTOT As DataColumn
        Private columnVITC As DataColumn
        Private columnETOHM As DataColumn
        Private columnTOTSATFD As DataColumn
        Private columnTOTMONOFD As DataColumn
        Private columnTOTPOLYFD As DataColumn
        Private columnSODIUM As DataColumn
        ''' <summary>
        ''' From here on the columns are again non-Decimal: two Int32, two String and one Guid.
        ''' </summary>
        Private columnAppointmentGUID As DataColumn
        Private columnServeSizeID As DataColumn
        Private columnFoodID As DataColumn
        Private columnFoodCategoryID As DataColumn
        Private columnServeFrequencyID As DataColumn

        ''' <summary>
        ''' Each event fires after the matching base notification, with the row cast to
        ''' ClientFoodAnalysisRow.
        ''' </summary>
        Public Event ClientFoodAnalysisRowChanged As ClientFoodAnalysisRowChangeEventHandler
        Public Event ClientFoodAnalysisRowChanging As ClientFoodAnalysisRowChangeEventHandler
        Public Event ClientFoodAnalysisRowDeleted As ClientFoodAnalysisRowChangeEventHandler
        Public Event ClientFoodAnalysisRowDeleting As ClientFoodAnalysisRowChangeEventHandler

        ''' <summary>
        ''' The table name is set before InitClass so the name lookup in the DataSet's InitVars
        ''' finds this table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "ClientFoodAnalysis"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores columns and rows from the serialized data; InitVars then
        ''' binds each cached field to the restored column by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; it is the same value as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes the base Rows collection, so an index outside 0 to Count - 1 fails there, and
        ''' the cast succeeds because this table only builds ClientFoodAnalysisRow rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientFoodAnalysisRow
            Get
                Return CType(Me.Rows(index), ClientFoodAnalysisRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns the cached key column; it is Nothing only if InitVars ran against a table
        ''' lacking a column of that name.
        ''' </summary>
        Public ReadOnly Property ClientFoodAnalysisGUIDColumn() As DataColumn
            Get
                Return Me.columnClientFoodAnalysisGUID
            End Get
        End Property

        ''' <summary>
        ''' Like every column accessor below, this returns the cached field rather than looking the
        ''' column up, so it reflects the last InitClass or InitVars call.
        ''' </summary>
        Public ReadOnly Property ServeQtyColumn() As DataColumn
            Get
                Return Me.columnServeQty
            End Get
        End Property

        Public ReadOnly Property FoodNameColumn() As DataColumn
            Get
                Return Me.columnFoodName
            End Get
        End Property

        Public ReadOnly Property MOISColumn() As DataColumn
            Get
                Return Me.columnMOIS
            End Get
        End Property

        Public ReadOnly Property ENERGYColumn() As DataColumn
            Get
                Return Me.columnENERGY
            End Get
        End Property

        Public ReadOnly Property ENERGYDFColumn() As DataColumn
            Get
                Return Me.columnENERGYDF
            End Get
        End Property

        Public ReadOnly Property PROTColumn() As DataColumn
            Get
                Return Me.columnPROT
            End Get
        End Property

        Public ReadOnly Property FATColumn() As DataColumn
            Get
                Return Me.columnFAT
            End Get
        End Property

        Public ReadOnly Property CHOColumn() As DataColumn
            Get
                Return Me.columnCHO
            End Get
        End Property

        Public ReadOnly Property TOTSUGColumn() As DataColumn
            Get
                Return Me.columnTOTSUG
            End Get
        End Property

        Public ReadOnly Property STARCHColumn() As DataColumn
            Get
                Return Me.columnSTARCH
            End Get
        End Property

        ''' <summary>
        ''' Cached Decimal column named "P", bound by name in InitVars.
        ''' </summary>
        Public ReadOnly Property PColumn() As DataColumn
            Get
                Return Me.columnP
            End Get
        End Property

        Public ReadOnly Property RETColumn() As DataColumn
            Get
                Return Me.columnRET
            End Get
        End Property

        Public ReadOnly Property DFUNColumn() As DataColumn
            Get
                Return Me.columnDFUN
            End Get
        End Property

        Public ReadOnly Property CHOLColumn() As DataColumn
            Get
                Return Me.columnCHOL
            End Get
        End Property

        ''' <summary>
        ''' Cached Decimal column named "K", bound by name in InitVars.
        ''' </summary>
        Public ReadOnly Property KColumn() As DataColumn
            Get
                Return Me.columnK
            End Get
        End Property

        Public ReadOnly Property CAColumn() As DataColumn
            Get
                Return Me.columnCA
            End Get
        End Property

        Public ReadOnly Property MGColumn() As DataColumn
            Get
                Return Me.columnMG
            End Get
        End Property

        Public ReadOnly Property FEColumn() As DataColumn
            Get
                Return Me.columnFE
            End Get
        End Property

        Public ReadOnly Property ZNColumn() As DataColumn
            Get
                Return Me.columnZN
            End Get
        End Property

        Public ReadOnly Property RETEQColumn() As DataColumn
            Get
                Return Me.columnRETEQ
            End Get
        End Property

        Public ReadOnly Property BCAREQColumn() As DataColumn
            Get
                Return Me.columnBCAREQ
            End Get
        End Property

        Public ReadOnly Property B1Column() As DataColumn
            Get
                Return Me.columnB1
            End Get
        End Property

        Public ReadOnly Property B2Column() As DataColumn
            Get
                Return Me.columnB2
            End Get
        End Property

        Public ReadOnly Property NIACEQColumn() As DataColumn
            Get
                Return Me.columnNIACEQ
            End Get
        End Property

        Public ReadOnly Property B3Column() As DataColumn
            Get
                Return Me.columnB3
            End Get
        End Property

        Public ReadOnly Property NIACDERColumn() As DataColumn
            Get
                Return Me.columnNIACDER
            End Get
        End Property

        Public ReadOnly Property FOLTOTColumn() As DataColumn
            Get
                Return Me.columnFOLTOT
            End Get
        End Property

        Public ReadOnly Property VITCColumn() As DataColumn
            Get
                Return Me.columnVITC
            End Get
        End Property

        Public ReadOnly Property ETOHMColumn() As DataColumn
            Get
                Return Me.columnETOHM
            End Get
        End Property

        Public ReadOnly Property TOTSATFDColumn() As DataColumn
            Get
                Return Me.columnTOTSATFD
            End Get
        End Property

        Public ReadOnly Property TOTMONOFDColumn() As DataColumn
            Get
                Return Me.columnTOTMONOFD
            End Get
        End Property

        Public ReadOnly Property TOTPOLYFDColumn() As DataColumn
            Get
                Return Me.columnTOTPOLYFD
            End Get
        End Property

        Public ReadOnly Property SODIUMColumn() As DataColumn
            Get
                Return Me.columnSODIUM
            End Get
        End Property

        ''' <summary>
        ''' Cached Guid column whose default is Guid.Empty, unlike the nullable Decimal columns that
        ''' default to DBNull.
        ''' </summary>
        Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property ServeSizeIDColumn() As DataColumn
            Get
                Return Me.columnServeSizeID
            End Get
        End Property

        ''' <summary>
        ''' Cached String column limited to 8 characters by InitClass.
        ''' </summary>
        Public ReadOnly Property FoodIDColumn() As DataColumn
            Get
                Return Me.columnFoodID
            End Get
        End Property

        Public ReadOnly Property FoodCategoryIDColumn() As DataColumn
            Get
                Return Me.columnFoodCategoryID
            End Get
        End Property

        ''' <summary>
        ''' Last cached column accessor; the Int32 column it returns has no default, so new rows
        ''' hold DBNull there.
        ''' </summary>
        Public ReadOnly Property ServeFrequencyIDColumn() As DataColumn
            Get
                Return Me.columnServeFrequencyID
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the base Rows collection; items come back as Object and need casting to
        ''' ClientFoodAnalysisRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema only; InitVars then binds the copy's cached column
        ''' fields to the copy's own columns so its typed accessors work.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ClientFoodAnalysisDataTable = CType(MyBase.Clone, ClientFoodAnalysisDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from NewClientFoodAnalysisRow on this table. Because of the primary
        ''' key, adding a row whose Guid is already present throws a ConstraintException.
        ''' </summary>
        Public Overloads Sub AddClientFoodAnalysisRow(ByVal row As ClientFoodAnalysisRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Searches the primary key index. With g read from a row already added,
        ''' FindByClientFoodAnalysisGUID(g) returns that row; with a Guid never added it returns
        ''' Nothing.
        ''' </summary>
        Public Function FindByClientFoodAnalysisGUID(ByVal clientFoodAnalysisGUID As System.Guid) As ClientFoodAnalysisRow
            Return CType(Me.Rows.Find(New Object() {clientFoodAnalysisGUID}), ClientFoodAnalysisRow)
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a typed row that already has a
        ''' fresh Guid key, a Guid.Empty AppointmentGUID, and DBNull in every other column; it is
        ''' not in Rows until added.
        ''' </summary>
        Public Function NewClientFoodAnalysisRow() As ClientFoodAnalysisRow
            Return CType(Me.NewRow, ClientFoodAnalysisRow)
        End Function

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that change at once, so the row leaves the table
        ''' entirely instead of staying in a Deleted state for later change tracking.
        ''' </summary>
        Public Sub RemoveClientFoodAnalysisRow(ByVal row As ClientFoodAnalysisRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Every row the table creates passes through here, so all rows are ClientFoodAnalysisRow
        ''' and all of them run its key-assigning constructor.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientFoodAnalysisRow(builder)
        End Function

        ''' <summary>
        ''' Reports the typed row class to the base table so row arrays it creates use that element
        ''' type.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientFoodAnalysisRow)
        End Function

        ''' <summary>
        ''' Binds each cached field by column name. The names must match those used in InitClass; a
        ''' name that is not found leaves its field as Nothing, and typed accessors for that column
        ''' then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientFoodAnalysisGUID = MyBase.Columns("ClientFoodAnalysisGUID")
            Me.columnServeQty = MyBase.Columns("ServeQty")
            Me.columnFoodName = MyBase.Columns("FoodName")
            Me.columnMOIS = MyBase.Columns("MOIS")
            Me.columnENERGY = MyBase.Columns("ENERGY")
            Me.columnENERGYDF = MyBase.Columns("ENERGYDF")
            Me.columnPROT = MyBase.Columns("PROT")
            Me.columnFAT = MyBase.Columns("FAT")
            Me.columnCHO = MyBase.Columns("CHO")
            Me.columnTOTSUG = MyBase.Columns("TOTSUG")
            Me.columnSTARCH = MyBase.Columns("STARCH")
            Me.columnP = MyBase.Columns("P")
            Me.columnRET = MyBase.Columns("RET")
            Me.columnDFUN = MyBase.Columns("DFUN")
            Me.columnCHOL = MyBase.Columns("CHOL")
            Me.columnK = MyBase.Columns("K")
            Me.columnCA = MyBase.Columns("CA")
            Me.columnMG = MyBase.Columns("MG")
            Me.columnFE = MyBase.Columns("FE")
            Me.columnZN = MyBase.Columns("ZN")
            Me.columnRETEQ = MyBase.Columns("RETEQ")
            Me.columnBCAREQ = MyBase.Columns("BCAREQ")
            Me.columnB1 = MyBase.Columns("B1")
            Me.columnB2 = MyBase.Columns("B2")
            Me.columnNIACEQ = MyBase.Columns("NIACEQ")
            Me.columnB3 = MyBase.Columns("B3")
            Me.columnNIACDER = MyBase.Columns("NIACDER")
            Me.columnFOLTOT = MyBase.Columns("FOLTOT")
            Me.columnVITC = MyBase.Columns("VITC")
            Me.columnETOHM = MyBase.Columns("ETOHM")
            Me.columnTOTSATFD = MyBase.Columns("TOTSATFD")
            Me.columnTOTMONOFD = MyBase.Columns("TOTMONOFD")
            Me.columnTOTPOLYFD = MyBase.Columns("TOTPOLYFD")
            Me.columnSODIUM = MyBase.Columns("SODIUM")
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnServeSizeID = MyBase.Columns("ServeSizeID")
            Me.columnFoodID = MyBase.Columns("FoodID")
            Me.columnFoodCategoryID = MyBase.Columns("FoodCategoryID")
            Me.columnServeFrequencyID = MyBase.Columns("ServeFrequencyID")
        End Sub

        ''' <summary>
        ''' Builds the columns in a fixed order and sets the primary key last, once the key column
        ''' is in the collection.
        ''' </summary>
        Private Sub InitClass()
            ' The key column rejects DBNull and defaults to Guid.Empty; the row constructor
            ' replaces that default with a new Guid.
            Me.columnClientFoodAnalysisGUID = New DataColumn("ClientFoodAnalysisGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientFoodAnalysisGUID.AllowDBNull = False
            Me.columnClientFoodAnalysisGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnClientFoodAnalysisGUID)
            ' ServeQty has no default, so a new row holds DBNull until a value is assigned.
            Me.columnServeQty = New DataColumn("ServeQty", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnServeQty)
            ' FoodName has no MaxLength, so any string length is accepted.
            Me.columnFoodName = New DataColumn("FoodName", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodName)
            ' The Decimal columns from here through SODIUM are all nullable and have no default.
            Me.columnMOIS = New DataColumn("MOIS", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnMOIS)
            Me.columnENERGY = New DataColumn("ENERGY", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnENERGY)
            Me.columnENERGYDF = New DataColumn("ENERGYDF", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnENERGYDF)
            Me.columnPROT = New DataColumn("PROT", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnPROT)
            Me.columnFAT = New DataColumn("FAT", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFAT)
            Me.columnCHO = New DataColumn("CHO", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCHO)
            Me.columnTOTSUG = New DataColumn("TOTSUG", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSUG)
            Me.columnSTARCH = New DataColumn("STARCH", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSTARCH)
            Me.columnP = New DataColumn("P", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnP)
            Me.columnRET = New DataColumn("RET", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnRET)
            Me.columnDFUN = New DataColumn("DFUN", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnDFUN)
            Me.columnCHOL = New DataColumn("CHOL", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCHOL)
            Me.columnK = New DataColumn("K", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnK)
            Me.columnCA = New DataColumn("CA", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnCA)
            Me.columnMG = New DataColumn("MG", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnMG)
            Me.columnFE = New DataColumn("FE", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFE)
            Me.columnZN = New DataColumn("ZN", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnZN)
            Me.columnRETEQ = New DataColumn("RETEQ", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnRETEQ)
            Me.columnBCAREQ = New DataColumn("BCAREQ", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnBCAREQ)
            Me.columnB1 = New DataColumn("B1", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnB1)
            Me.columnB2 = New DataColumn("B2", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnB2)
            Me.columnNIACEQ = New DataColumn("NIACEQ", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnNIACEQ)
            Me.columnB3 = New DataColumn("B3", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnB3)
            Me.columnNIACDER = New DataColumn("NIACDER", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnNIACDER)
            Me.columnFOLTOT = New DataColumn("FOLTOT", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFOLTOT)
            Me.columnVITC = New DataColumn("VITC", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnVITC)
            Me.columnETOHM = New DataColumn("ETOHM", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnETOHM)
            Me.columnTOTSATFD = New DataColumn("TOTSATFD", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSATFD)
            Me.columnTOTMONOFD = New DataColumn("TOTMONOFD", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTMONOFD)
            Me.columnTOTPOLYFD = New DataColumn("TOTPOLYFD", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTPOLYFD)
            Me.columnSODIUM = New DataColumn("SODIUM", GetType(System.Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSODIUM)
            ' Defaulting to Guid.Empty rather than DBNull means a new row reads Guid.Empty here
            ' instead of throwing; the column still accepts DBNull.
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGUID.DefaultValue = System.Guid.Empty
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            ' Int32 column with no default; nullable like the Decimal columns.
            Me.columnServeSizeID = New DataColumn("ServeSizeID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnServeSizeID)
            ' A value of up to 8 characters is accepted; assigning a 9-character string raises an
            ' ArgumentException from the column.
            Me.columnFoodID = New DataColumn("FoodID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFoodID.MaxLength = 8
            MyBase.Columns.Add(Me.columnFoodID)
            ' Typed as String, not Int32 like the other ID columns, and with no length limit.
            Me.columnFoodCategoryID = New DataColumn("FoodCategoryID", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnFoodCategoryID)
            Me.columnServeFrequencyID = New DataColumn("ServeFrequencyID", GetType(System.Int32), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnServeFrequencyID)
            ' The Guid key backs FindByClientFoodAnalysisGUID and rejects duplicate keys when rows
            ' are added.
            Me.PrimaryKey = New DataColumn() {Me.columnClientFoodAnalysisGUID}
        End Sub

        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers see the change before
        ''' typed subscribers do.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ClientFoodAnalysisRowChanged(Me, New ClientFoodAnalysisRowChangeEvent(CType(e.Row, ClientFoodAnalysisRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before the change is committed; an exception from a typed handler here propagates
        ''' out of the edit that caused it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientFoodAnalysisRowChanging(Me, New ClientFoodAnalysisRowChangeEvent(CType(e.Row, ClientFoodAnalysisRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires after deletion with the same row instance, now marked deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ClientFoodAnalysisRowDeleted(Me, New ClientFoodAnalysisRowChangeEvent(CType(e.Row, ClientFoodAnalysisRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before deletion; the row's values can still be read at this point.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientFoodAnalysisRowDeleting(Me, New ClientFoodAnalysisRowChangeEvent(CType(e.Row, ClientFoodAnalysisRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row that reads and writes each column through the table's cached column fields,
    ''' converting DBNull into StrongTypingException for the nullable columns.
    ''' </summary>
    Public Class ClientFoodAnalysisRow
        Inherits DataRow
        ''' <summary>
        ''' Owning table captured at construction; every accessor depends on it for the cached
        ''' column references.
        ''' </summary>
        Private tableClientFoodAnalysis As ClientFoodAnalysisDataTable

        ''' <summary>
        ''' Called only through NewRowFromBuilder, which passes the builder for this table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientFoodAnalysis = CType(Me.Table, ClientFoodAnalysisDataTable)
            ' Overwrites the Guid.Empty default so each row built this way starts with a distinct
            ' key, letting several new rows be added without setting the key by hand. It runs
            ' after the table field is set, because the setter reads the key column through that
            ' field.
            Me.ClientFoodAnalysisGUID = System.Guid.NewGuid()
        End Sub

        ''' <summary>
        ''' The getter has no Try block; since the column is non-null and always assigned in the
        ''' constructor, a DBNull value would surface as a plain InvalidCastException.
        ''' </summary>
        Public Property ClientFoodAnalysisGUID() As System.Guid
            Get
                Return CType(Me(Me.tableClientFoodAnalysis.ClientFoodAnalysisGUIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientFoodAnalysis.ClientFoodAnalysisGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Normally False, because the constructor assigns a Guid and the column rejects DBNull.
        ''' </summary>
        Public Function IsClientFoodAnalysisGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ClientFoodAnalysisGUIDColumn)
        End Function

        Public Sub SetClientFoodAnalysisGUIDNull()
            Me(Me.tableClientFoodAnalysis.ClientFoodAnalysisGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For a new row IsServeQtyNull is True and this getter throws StrongTypingException; after
        ''' ServeQty = 2.5D it returns 2.5.
        ''' </summary>
        Public Property ServeQty() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ServeQtyColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ServeQty because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.ServeQtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Check this before reading ServeQty, because the getter throws instead of returning a
        ''' default for DBNull.
        ''' </summary>
        Public Function IsServeQtyNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ServeQtyColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull, which the nullable ServeQty column accepts; IsServeQtyNull then returns
        ''' True.
        ''' </summary>
        Public Sub SetServeQtyNull()
            Me(Me.tableClientFoodAnalysis.ServeQtyColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A null String read here also throws StrongTypingException, because converting DBNull to
        ''' String fails and is rethrown.
        ''' </summary>
        Public Property FoodName() As String
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.FoodNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientFoodAnalysis.FoodNameColumn) = value
            End Set
        End Property

        Public Function IsFoodNameNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.FoodNameColumn)
        End Function

        Public Sub SetFoodNameNull()
            Me(Me.tableClientFoodAnalysis.FoodNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as ServeQty: the Decimal is returned when set, and StrongTypingException is
        ''' thrown when the column holds DBNull.
        ''' </summary>
        Public Property MOIS() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.MOISColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MOIS because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.MOISColumn) = value
            End Set
        End Property

        Public Function IsMOISNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.MOISColumn)
        End Function

        Public Sub SetMOISNull()
            Me(Me.tableClientFoodAnalysis.MOISColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Throws StrongTypingException for a row where ENERGY was never set; use IsENERGYNull to
        ''' test first.
        ''' </summary>
        Public Property ENERGY() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ENERGYColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ENERGY because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.ENERGYColumn) = value
            End Set
        End Property

        Public Function IsENERGYNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ENERGYColumn)
        End Function

        Public Sub SetENERGYNull()
            Me(Me.tableClientFoodAnalysis.ENERGYColumn) = System.Convert.DBNull
        End Sub

        Public Property ENERGYDF() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ENERGYDFColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ENERGYDF because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.ENERGYDFColumn) = value
            End Set
        End Property

        Public Function IsENERGYDFNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ENERGYDFColumn)
        End Function

        Public Sub SetENERGYDFNull()
            Me(Me.tableClientFoodAnalysis.ENERGYDFColumn) = System.Convert.DBNull
        End Sub

        Public Property PROT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.PROTColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PROT because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.PROTColumn) = value
            End Set
        End Property

        Public Function IsPROTNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.PROTColumn)
        End Function

        Public Sub SetPROTNull()
            Me(Me.tableClientFoodAnalysis.PROTColumn) = System.Convert.DBNull
        End Sub

        Public Property FAT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.FATColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FAT because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.FATColumn) = value
            End Set
        End Property

        Public Function IsFATNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.FATColumn)
        End Function

        Public Sub SetFATNull()
            Me(Me.tableClientFoodAnalysis.FATColumn) = System.Convert.DBNull
        End Sub

        Public Property CHO() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.CHOColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CHO because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.CHOColumn) = value
            End Set
        End Property

        Public Function IsCHONull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.CHOColumn)
        End Function

        Public Sub SetCHONull()
            Me(Me.tableClientFoodAnalysis.CHOColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTSUG() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.TOTSUGColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTSUG because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.TOTSUGColumn) = value
            End Set
        End Property

        Public Function IsTOTSUGNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.TOTSUGColumn)
        End Function

        Public Sub SetTOTSUGNull()
            Me(Me.tableClientFoodAnalysis.TOTSUGColumn) = System.Convert.DBNull
        End Sub

        Public Property STARCH() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.STARCHColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value STARCH because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.STARCHColumn) = value
            End Set
        End Property

        Public Function IsSTARCHNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.STARCHColumn)
        End Function

        Public Sub SetSTARCHNull()
            Me(Me.tableClientFoodAnalysis.STARCHColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Decimal accessor for column "P"; a DBNull value raises StrongTypingException naming P.
        ''' </summary>
        Public Property P() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.PColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value P because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.PColumn) = value
            End Set
        End Property

        Public Function IsPNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.PColumn)
        End Function

        Public Sub SetPNull()
            Me(Me.tableClientFoodAnalysis.PColumn) = System.Convert.DBNull
        End Sub

        Public Property RET() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.RETColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value RET because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.RETColumn) = value
            End Set
        End Property

        Public Function IsRETNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.RETColumn)
        End Function

        Public Sub SetRETNull()
            Me(Me.tableClientFoodAnalysis.RETColumn) = System.Convert.DBNull
        End Sub

        Public Property DFUN() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.DFUNColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DFUN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.DFUNColumn) = value
            End Set
        End Property

        Public Function IsDFUNNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.DFUNColumn)
        End Function

        Public Sub SetDFUNNull()
            Me(Me.tableClientFoodAnalysis.DFUNColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Decimal accessor; like the others it does not round or range-check, and the value is
        ''' stored exactly as assigned.
        ''' </summary>
        Public Property CHOL() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.CHOLColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CHOL because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.CHOLColumn) = value
            End Set
        End Property

        Public Function IsCHOLNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.CHOLColumn)
        End Function

        Public Sub SetCHOLNull()
            Me(Me.tableClientFoodAnalysis.CHOLColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Decimal accessor for column "K"; a DBNull value raises StrongTypingException naming K.
        ''' </summary>
        Public Property K() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.KColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value K because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.KColumn) = value
            End Set
        End Property

        Public Function IsKNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.KColumn)
        End Function

        Public Sub SetKNull()
            Me(Me.tableClientFoodAnalysis.KColumn) = System.Convert.DBNull
        End Sub

        Public Property CA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.CAColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CA because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.CAColumn) = value
            End Set
        End Property

        Public Function IsCANull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.CAColumn)
        End Function

        Public Sub SetCANull()
            Me(Me.tableClientFoodAnalysis.CAColumn) = System.Convert.DBNull
        End Sub

        Public Property MG() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.MGColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MG because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.MGColumn) = value
            End Set
        End Property

        Public Function IsMGNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.MGColumn)
        End Function

        Public Sub SetMGNull()
            Me(Me.tableClientFoodAnalysis.MGColumn) = System.Convert.DBNull
        End Sub

        Public Property FE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.FEColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FE because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.FEColumn) = value
            End Set
        End Property

        Public Function IsFENull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.FEColumn)
        End Function

        Public Sub SetFENull()
            Me(Me.tableClientFoodAnalysis.FEColumn) = System.Convert.DBNull
        End Sub

        Public Property ZN() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ZNColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ZN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.ZNColumn) = value
            End Set
        End Property

        Public Function IsZNNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ZNColumn)
        End Function

        Public Sub SetZNNull()
            Me(Me.tableClientFoodAnalysis.ZNColumn) = System.Convert.DBNull
        End Sub

        Public Property RETEQ() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.RETEQColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value RETEQ because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.RETEQColumn) = value
            End Set
        End Property

        Public Function IsRETEQNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.RETEQColumn)
        End Function

        Public Sub SetRETEQNull()
            Me(Me.tableClientFoodAnalysis.RETEQColumn) = System.Convert.DBNull
        End Sub

        Public Property BCAREQ() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.BCAREQColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value BCAREQ because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.BCAREQColumn) = value
            End Set
        End Property

        Public Function IsBCAREQNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.BCAREQColumn)
        End Function

        Public Sub SetBCAREQNull()
            Me(Me.tableClientFoodAnalysis.BCAREQColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Decimal accessor for column "B1"; DBNull reads throw StrongTypingException.
        ''' </summary>
        Public Property B1() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.B1Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value B1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.B1Column) = value
            End Set
        End Property

        Public Function IsB1Null() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.B1Column)
        End Function

        Public Sub SetB1Null()
            Me(Me.tableClientFoodAnalysis.B1Column) = System.Convert.DBNull
        End Sub

        Public Property B2() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.B2Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value B2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.B2Column) = value
            End Set
        End Property

        Public Function IsB2Null() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.B2Column)
        End Function

        Public Sub SetB2Null()
            Me(Me.tableClientFoodAnalysis.B2Column) = System.Convert.DBNull
        End Sub

        Public Property NIACEQ() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.NIACEQColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NIACEQ because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.NIACEQColumn) = value
            End Set
        End Property

        Public Function IsNIACEQNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.NIACEQColumn)
        End Function

        Public Sub SetNIACEQNull()
            Me(Me.tableClientFoodAnalysis.NIACEQColumn) = System.Convert.DBNull
        End Sub

        Public Property B3() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.B3Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value B3 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.B3Column) = value
            End Set
        End Property

        Public Function IsB3Null() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.B3Column)
        End Function

        Public Sub SetB3Null()
            Me(Me.tableClientFoodAnalysis.B3Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Decimal accessor; both reading and writing go through the NIACDER column cached on the
        ''' table.
        ''' </summary>
        Public Property NIACDER() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.NIACDERColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NIACDER because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.NIACDERColumn) = value
            End Set
        End Property

        Public Function IsNIACDERNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.NIACDERColumn)
        End Function

        Public Sub SetNIACDERNull()
            Me(Me.tableClientFoodAnalysis.NIACDERColumn) = System.Convert.DBNull
        End Sub

        Public Property FOLTOT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.FOLTOTColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FOLTOT because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.FOLTOTColumn) = value
            End Set
        End Property

        Public Function IsFOLTOTNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.FOLTOTColumn)
        End Function

        Public Sub SetFOLTOTNull()
            Me(Me.tableClientFoodAnalysis.FOLTOTColumn) = System.Convert.DBNull
        End Sub

        Public Property VITC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.VITCColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value VITC because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.VITCColumn) = value
            End Set
        End Property

        Public Function IsVITCNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.VITCColumn)
        End Function

        Public Sub SetVITCNull()
            Me(Me.tableClientFoodAnalysis.VITCColumn) = System.Convert.DBNull
        End Sub

        Public Property ETOHM() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ETOHMColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ETOHM because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.ETOHMColumn) = value
            End Set
        End Property

        Public Function IsETOHMNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ETOHMColumn)
        End Function

        Public Sub SetETOHMNull()
            Me(Me.tableClientFoodAnalysis.ETOHMColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTSATFD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.TOTSATFDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTSATFD because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.TOTSATFDColumn) = value
            End Set
        End Property

        Public Function IsTOTSATFDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.TOTSATFDColumn)
        End Function

        Public Sub SetTOTSATFDNull()
            Me(Me.tableClientFoodAnalysis.TOTSATFDColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTMONOFD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.TOTMONOFDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTMONOFD because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.TOTMONOFDColumn) = value
            End Set
        End Property

        Public Function IsTOTMONOFDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.TOTMONOFDColumn)
        End Function

        Public Sub SetTOTMONOFDNull()
            Me(Me.tableClientFoodAnalysis.TOTMONOFDColumn) = System.Convert.DBNull
        End Sub

        Public Property TOTPOLYFD() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.TOTPOLYFDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TOTPOLYFD because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.TOTPOLYFDColumn) = value
            End Set
        End Property

        Public Function IsTOTPOLYFDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.TOTPOLYFDColumn)
        End Function

        Public Sub SetTOTPOLYFDNull()
            Me(Me.tableClientFoodAnalysis.TOTPOLYFDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Last Decimal accessor in the run; behaves like the others with respect to DBNull.
        ''' </summary>
        Public Property SODIUM() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.SODIUMColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SODIUM because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientFoodAnalysis.SODIUMColumn) = value
            End Set
        End Property

        Public Function IsSODIUMNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.SODIUMColumn)
        End Function

        Public Sub SetSODIUMNull()
            Me(Me.tableClientFoodAnalysis.SODIUMColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For a new row this returns Guid.Empty, the column default, rather than throwing; it
        ''' throws StrongTypingException only after SetAppointmentGUIDNull or loading a DBNull
        ''' value.
        ''' </summary>
        Public Property AppointmentGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.AppointmentGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableClientFoodAnalysis.AppointmentGUIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns False for a new row because the column default is Guid.Empty, not DBNull.
        ''' </summary>
        Public Function IsAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.AppointmentGUIDColumn)
        End Function

        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableClientFoodAnalysis.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 accessor with no default, so a new row throws StrongTypingException here until
        ''' ServeSizeID is assigned.
        ''' </summary>
        Public Property ServeSizeID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ServeSizeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ServeSizeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClientFoodAnalysis.ServeSizeIDColumn) = value
            End Set
        End Property

        Public Function IsServeSizeIDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ServeSizeIDColumn)
        End Function

        Public Sub SetServeSizeIDNull()
            Me(Me.tableClientFoodAnalysis.ServeSizeIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Assignments are limited to 8 characters by the column's MaxLength; reading DBNull throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property FoodID() As String
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.FoodIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientFoodAnalysis.FoodIDColumn) = value
            End Set
        End Property

        Public Function IsFoodIDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.FoodIDColumn)
        End Function

        Public Sub SetFoodIDNull()
            Me(Me.tableClientFoodAnalysis.FoodIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String accessor with no length limit; DBNull reads throw StrongTypingException.
        ''' </summary>
        Public Property FoodCategoryID() As String
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.FoodCategoryIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FoodCategoryID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientFoodAnalysis.FoodCategoryIDColumn) = value
            End Set
        End Property

        Public Function IsFoodCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.FoodCategoryIDColumn)
        End Function

        Public Sub SetFoodCategoryIDNull()
            Me(Me.tableClientFoodAnalysis.FoodCategoryIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Int32 accessor; test IsServeFrequencyIDNull before reading on rows where the value may
        ''' be missing.
        ''' </summary>
        Public Property ServeFrequencyID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableClientFoodAnalysis.ServeFrequencyIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ServeFrequencyID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClientFoodAnalysis.ServeFrequencyIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True for a new row, because the column has no default value.
        ''' </summary>
        Public Function IsServeFrequencyIDNull() As Boolean
            Return Me.IsNull(Me.tableClientFoodAnalysis.ServeFrequencyIDColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull, which this nullable Int32 column accepts.
        ''' </summary>
        Public Sub SetServeFrequencyIDNull()
            Me(Me.tableClientFoodAnalysis.ServeFrequencyIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and its DataRowAction to handlers of the four table events; both
    ''' values are fixed at construction.
    ''' </summary>
    Public Class ClientFoodAnalysisRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientFoodAnalysisRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores the row as given; the table passes e.Row cast to the typed row class.
        ''' </summary>
        Public Sub New(ByVal row As ClientFoodAnalysisRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' The same row instance the table reported; for the Deleted event it is the
        ''' already-deleted row.
        ''' </summary>
        Public ReadOnly Property Row() As ClientFoodAnalysisRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The DataRowAction the base table reported for this change, such as Add, Change or
        ''' Delete.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
