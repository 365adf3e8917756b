' The members of ConsultationDataSet that none of its pieces declares: the set's tables, the tables'
' columns, constructors and typed access, written after the columns the pieces and the adapters name.
Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the set's one table, handed out by the Consultation property. InitVars
    ''' rebinds it by the name "Consultation" after a clone or a removal, and it stays Nothing while
    ''' no table of that name is in Tables.
    ''' </summary>
    Private tableConsultation As ConsultationDataTable

    ''' <summary>
    ''' Content visibility makes a designer serialize the table's contents through this property.
    ''' Having no setter, the property cannot be pointed at another table object by callers.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Consultation() As ConsultationDataTable
        Get
            ' Returns the cached field rather than looking the table up again, so the value
            ' reflects the last InitClass or InitVars. After MyBase.Tables.Remove of the
            ' Consultation table it yields Nothing.
            Return Me.tableConsultation
        End Get
    End Property

    ''' <summary>
    ''' Builds the complete schema in one go: InitClass creates the set's single table, and that
    ''' table's own constructor has already added all 277 columns and the primary key before the
    ''' table joins the set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        ' Runs before the two AddHandler lines, so the Tables.Add inside InitClass cannot reach
        ' SchemaChanged; that handler would ignore an addition anyway, because it reacts only to
        ' Remove.
        Me.InitClass()
        ' Tables and Relations changes share one handler. A relation removal makes it repeat the
        ' by-name lookup, which leaves the field on the same table as long as a table called
        ' "Consultation" is still present.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        ' Closes the initialization opened by BeginInit only after both handlers are attached, so
        ' the set leaves its initializing state with schema and handlers ready together.
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone copies the structure of this set, its tables and constraints but no rows, into
    ''' a new object. The cast to ConsultationDataSet relies on that copy being created with this
    ''' set's runtime type.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ConsultationDataSet = CType(MyBase.Clone, ConsultationDataSet)
        ' The base copy knows nothing of the private tableConsultation field, so the copy's field
        ' is rebound here from the copy's own Tables. That way the copy's Consultation property
        ' returns the table the copy holds rather than a stale reference.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Reached from Clone and from SchemaChanged. It looks the table up by name and, when one is
    ''' found, hands the rebinding on to that table's InitVars, the same method Clone on the table
    ''' calls for a table copy.
    ''' </summary>
    Friend Sub InitVars()
        ' The DataTableCollection string indexer yields Nothing when no table is called
        ' "Consultation". A table of that name whose type is not ConsultationDataTable makes the
        ' CType throw InvalidCastException instead.
        Me.tableConsultation = CType(MyBase.Tables("Consultation"), ConsultationDataTable)
        ' With no table found, the field stays Nothing and the table-level call is skipped; this
        ' is the state right after the table has been removed from the set.
        If (Not (Me.tableConsultation) Is Nothing) Then
            Me.tableConsultation.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Rebinds only on removals from Tables or Relations. Example: after
    ''' ds.Tables.Remove("Consultation") the handler receives Remove, InitVars finds no table, and
    ''' ds.Consultation returns Nothing; a later Tables.Add raises Add, which this handler passes
    ''' over, so the field stays Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSetName, which becomes the root element name when the set is written with
    ''' WriteXml, and the XML namespace of that output, then creates and adds the table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ConsultationDataSet"
        Me.Namespace = "http://www.tempuri.org/Consultation"
        ' Creating the table runs its constructor, so the table already carries its TableName,
        ' columns and key when it is added; InitVars later finds it again through that name.
        Me.tableConsultation = New ConsultationDataTable()
        ' The set's Tables collection now owns the table. Running InitClass on a set that already
        ' holds a "Consultation" table would make this Add throw DuplicateNameException, so the
        ' method expects a set without it, as in the constructor.
        MyBase.Tables.Add(Me.tableConsultation)
    End Sub

    Partial Public Class ConsultationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' One field per column, each assigned in InitClass. Their listing order has no effect by
        ''' itself; ordinals come from the order of Columns.Add. CText16 to CText20 are the first
        ''' five columns, String typed, at ordinals 0 to 4.
        ''' </summary>
        Private columnCText16 As Global.System.Data.DataColumn
        Private columnCText17 As Global.System.Data.DataColumn
        Private columnCText18 As Global.System.Data.DataColumn
        Private columnCText19 As Global.System.Data.DataColumn
        Private columnCText20 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CBool1 to CBool10 are Boolean columns at ordinals 5 to 14, so ItemArray(5) of any row
        ''' holds CBool1.
        ''' </summary>
        Private columnCBool1 As Global.System.Data.DataColumn
        Private columnCBool2 As Global.System.Data.DataColumn
        Private columnCBool3 As Global.System.Data.DataColumn
        Private columnCBool4 As Global.System.Data.DataColumn
        Private columnCBool5 As Global.System.Data.DataColumn
        Private columnCBool6 As Global.System.Data.DataColumn
        Private columnCBool7 As Global.System.Data.DataColumn
        Private columnCBool8 As Global.System.Data.DataColumn
        Private columnCBool9 As Global.System.Data.DataColumn
        Private columnCBool10 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CText21 to CText40, twenty String columns at ordinals 15 to 34, follow the first Boolean
        ''' run directly.
        ''' </summary>
        Private columnCText21 As Global.System.Data.DataColumn
        Private columnCText22 As Global.System.Data.DataColumn
        Private columnCText23 As Global.System.Data.DataColumn
        Private columnCText24 As Global.System.Data.DataColumn
        Private columnCText25 As Global.System.Data.DataColumn
        Private columnCText26 As Global.System.Data.DataColumn
        Private columnCText27 As Global.System.Data.DataColumn
        Private columnCText28 As Global.System.Data.DataColumn
        Private columnCText29 As Global.System.Data.DataColumn
        Private columnCText30 As Global.System.Data.DataColumn
        Private columnCText31 As Global.System.Data.DataColumn
        Private columnCText32 As Global.System.Data.DataColumn
        Private columnCText33 As Global.System.Data.DataColumn
        Private columnCText34 As Global.System.Data.DataColumn
        Private columnCText35 As Global.System.Data.DataColumn
        Private columnCText36 As Global.System.Data.DataColumn
        Private columnCText37 As Global.System.Data.DataColumn
        Private columnCText38 As Global.System.Data.DataColumn
        Private columnCText39 As Global.System.Data.DataColumn
        Private columnCText40 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CBool89 to CBool122, 34 Boolean columns at ordinals 35 to 68. They precede CBool21 in
        ''' the column order, so a column's number suffix does not tell its position.
        ''' </summary>
        Private columnCBool89 As Global.System.Data.DataColumn
        Private columnCBool90 As Global.System.Data.DataColumn
        Private columnCBool91 As Global.System.Data.DataColumn
        Private columnCBool92 As Global.System.Data.DataColumn
        Private columnCBool93 As Global.System.Data.DataColumn
        Private columnCBool94 As Global.System.Data.DataColumn
        Private columnCBool95 As Global.System.Data.DataColumn
        Private columnCBool96 As Global.System.Data.DataColumn
        Private columnCBool97 As Global.System.Data.DataColumn
        Private columnCBool98 As Global.System.Data.DataColumn
        Private columnCBool99 As Global.System.Data.DataColumn
        Private columnCBool100 As Global.System.Data.DataColumn
        Private columnCBool101 As Global.System.Data.DataColumn
        Private columnCBool102 As Global.System.Data.DataColumn
        Private columnCBool103 As Global.System.Data.DataColumn
        Private columnCBool104 As Global.System.Data.DataColumn
        Private columnCBool105 As Global.System.Data.DataColumn
        Private columnCBool106 As Global.System.Data.DataColumn
        Private columnCBool107 As Global.System.Data.DataColumn
        Private columnCBool108 As Global.System.Data.DataColumn
        Private columnCBool109 As Global.System.Data.DataColumn
        Private columnCBool110 As Global.System.Data.DataColumn
        Private columnCBool111 As Global.System.Data.DataColumn
        Private columnCBool112 As Global.System.Data.DataColumn
        Private columnCBool113 As Global.System.Data.DataColumn
        Private columnCBool114 As Global.System.Data.DataColumn
        Private columnCBool115 As Global.System.Data.DataColumn
        Private columnCBool116 As Global.System.Data.DataColumn
        Private columnCBool117 As Global.System.Data.DataColumn
        Private columnCBool118 As Global.System.Data.DataColumn
        Private columnCBool119 As Global.System.Data.DataColumn
        Private columnCBool120 As Global.System.Data.DataColumn
        Private columnCBool121 As Global.System.Data.DataColumn
        Private columnCBool122 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CBool21 to CBool54, 34 Boolean columns at ordinals 69 to 102.
        ''' </summary>
        Private columnCBool21 As Global.System.Data.DataColumn
        Private columnCBool22 As Global.System.Data.DataColumn
        Private columnCBool23 As Global.System.Data.DataColumn
        Private columnCBool24 As Global.System.Data.DataColumn
        Private columnCBool25 As Global.System.Data.DataColumn
        Private columnCBool26 As Global.System.Data.DataColumn
        Private columnCBool27 As Global.System.Data.DataColumn
        Private columnCBool28 As Global.System.Data.DataColumn
        Private columnCBool29 As Global.System.Data.DataColumn
        Private columnCBool30 As Global.System.Data.DataColumn
        Private columnCBool31 As Global.System.Data.DataColumn
        Private columnCBool32 As Global.System.Data.DataColumn
        Private columnCBool33 As Global.System.Data.DataColumn
        Private columnCBool34 As Global.System.Data.DataColumn
        Private columnCBool35 As Global.System.Data.DataColumn
        Private columnCBool36 As Global.System.Data.DataColumn
        Private columnCBool37 As Global.System.Data.DataColumn
        Private columnCBool38 As Global.System.Data.DataColumn
        Private columnCBool39 As Global.System.Data.DataColumn
        Private columnCBool40 As Global.System.Data.DataColumn
        Private columnCBool41 As Global.System.Data.DataColumn
        Private columnCBool42 As Global.System.Data.DataColumn
        Private columnCBool43 As Global.System.Data.DataColumn
        Private columnCBool44 As Global.System.Data.DataColumn
        Private columnCBool45 As Global.System.Data.DataColumn
        Private columnCBool46 As Global.System.Data.DataColumn
        Private columnCBool47 As Global.System.Data.DataColumn
        Private columnCBool48 As Global.System.Data.DataColumn
        Private columnCBool49 As Global.System.Data.DataColumn
        Private columnCBool50 As Global.System.Data.DataColumn
        Private columnCBool51 As Global.System.Data.DataColumn
        Private columnCBool52 As Global.System.Data.DataColumn
        Private columnCBool53 As Global.System.Data.DataColumn
        Private columnCBool54 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CBool123 to CBool140, eighteen Boolean columns at ordinals 103 to 120, the
        ''' highest-numbered Boolean columns sitting in the middle of the order.
        ''' </summary>
        Private columnCBool123 As Global.System.Data.DataColumn
        Private columnCBool124 As Global.System.Data.DataColumn
        Private columnCBool125 As Global.System.Data.DataColumn
        Private columnCBool126 As Global.System.Data.DataColumn
        Private columnCBool127 As Global.System.Data.DataColumn
        Private columnCBool128 As Global.System.Data.DataColumn
        Private columnCBool129 As Global.System.Data.DataColumn
        Private columnCBool130 As Global.System.Data.DataColumn
        Private columnCBool131 As Global.System.Data.DataColumn
        Private columnCBool132 As Global.System.Data.DataColumn
        Private columnCBool133 As Global.System.Data.DataColumn
        Private columnCBool134 As Global.System.Data.DataColumn
        Private columnCBool135 As Global.System.Data.DataColumn
        Private columnCBool136 As Global.System.Data.DataColumn
        Private columnCBool137 As Global.System.Data.DataColumn
        Private columnCBool138 As Global.System.Data.DataColumn
        Private columnCBool139 As Global.System.Data.DataColumn
        Private columnCBool140 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CNumeric16 to CNumeric31, sixteen Decimal columns at ordinals 121 to 136, the first
        ''' Decimal columns in the order.
        ''' </summary>
        Private columnCNumeric16 As Global.System.Data.DataColumn
        Private columnCNumeric17 As Global.System.Data.DataColumn
        Private columnCNumeric18 As Global.System.Data.DataColumn
        Private columnCNumeric19 As Global.System.Data.DataColumn
        Private columnCNumeric20 As Global.System.Data.DataColumn
        Private columnCNumeric21 As Global.System.Data.DataColumn
        Private columnCNumeric22 As Global.System.Data.DataColumn
        Private columnCNumeric23 As Global.System.Data.DataColumn
        Private columnCNumeric24 As Global.System.Data.DataColumn
        Private columnCNumeric25 As Global.System.Data.DataColumn
        Private columnCNumeric26 As Global.System.Data.DataColumn
        Private columnCNumeric27 As Global.System.Data.DataColumn
        Private columnCNumeric28 As Global.System.Data.DataColumn
        Private columnCNumeric29 As Global.System.Data.DataColumn
        Private columnCNumeric30 As Global.System.Data.DataColumn
        Private columnCNumeric31 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CNumeric64 to CNumeric70, seven Decimal columns at ordinals 137 to 143, placed well
        ''' ahead of CNumeric1.
        ''' </summary>
        Private columnCNumeric64 As Global.System.Data.DataColumn
        Private columnCNumeric65 As Global.System.Data.DataColumn
        Private columnCNumeric66 As Global.System.Data.DataColumn
        Private columnCNumeric67 As Global.System.Data.DataColumn
        Private columnCNumeric68 As Global.System.Data.DataColumn
        Private columnCNumeric69 As Global.System.Data.DataColumn
        Private columnCNumeric70 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CBool55 to CBool88, 34 Boolean columns at ordinals 144 to 177, ending just before the
        ''' two Guid columns.
        ''' </summary>
        Private columnCBool55 As Global.System.Data.DataColumn
        Private columnCBool56 As Global.System.Data.DataColumn
        Private columnCBool57 As Global.System.Data.DataColumn
        Private columnCBool58 As Global.System.Data.DataColumn
        Private columnCBool59 As Global.System.Data.DataColumn
        Private columnCBool60 As Global.System.Data.DataColumn
        Private columnCBool61 As Global.System.Data.DataColumn
        Private columnCBool62 As Global.System.Data.DataColumn
        Private columnCBool63 As Global.System.Data.DataColumn
        Private columnCBool64 As Global.System.Data.DataColumn
        Private columnCBool65 As Global.System.Data.DataColumn
        Private columnCBool66 As Global.System.Data.DataColumn
        Private columnCBool67 As Global.System.Data.DataColumn
        Private columnCBool68 As Global.System.Data.DataColumn
        Private columnCBool69 As Global.System.Data.DataColumn
        Private columnCBool70 As Global.System.Data.DataColumn
        Private columnCBool71 As Global.System.Data.DataColumn
        Private columnCBool72 As Global.System.Data.DataColumn
        Private columnCBool73 As Global.System.Data.DataColumn
        Private columnCBool74 As Global.System.Data.DataColumn
        Private columnCBool75 As Global.System.Data.DataColumn
        Private columnCBool76 As Global.System.Data.DataColumn
        Private columnCBool77 As Global.System.Data.DataColumn
        Private columnCBool78 As Global.System.Data.DataColumn
        Private columnCBool79 As Global.System.Data.DataColumn
        Private columnCBool80 As Global.System.Data.DataColumn
        Private columnCBool81 As Global.System.Data.DataColumn
        Private columnCBool82 As Global.System.Data.DataColumn
        Private columnCBool83 As Global.System.Data.DataColumn
        Private columnCBool84 As Global.System.Data.DataColumn
        Private columnCBool85 As Global.System.Data.DataColumn
        Private columnCBool86 As Global.System.Data.DataColumn
        Private columnCBool87 As Global.System.Data.DataColumn
        Private columnCBool88 As Global.System.Data.DataColumn
        ''' <summary>
        ''' The key column at ordinal 178: Guid typed, non-null, unique and declared as the primary
        ''' key. Apart from AppointmentGUID, it is the only column whose default the type loop at
        ''' the end of InitClass does not set.
        ''' </summary>
        Private columnConsultationGUID As Global.System.Data.DataColumn
        ''' <summary>
        ''' Ordinal 179, Guid typed with a Guid.Empty default and no null or uniqueness rule, so any
        ''' number of rows may share one value or keep Guid.Empty.
        ''' </summary>
        Private columnAppointmentGUID As Global.System.Data.DataColumn
        ''' <summary>
        ''' CNumeric1 to CNumeric15, fifteen Decimal columns at ordinals 180 to 194, the block the
        ''' CNumeric accessor properties below cover.
        ''' </summary>
        Private columnCNumeric1 As Global.System.Data.DataColumn
        Private columnCNumeric2 As Global.System.Data.DataColumn
        Private columnCNumeric3 As Global.System.Data.DataColumn
        Private columnCNumeric4 As Global.System.Data.DataColumn
        Private columnCNumeric5 As Global.System.Data.DataColumn
        Private columnCNumeric6 As Global.System.Data.DataColumn
        Private columnCNumeric7 As Global.System.Data.DataColumn
        Private columnCNumeric8 As Global.System.Data.DataColumn
        Private columnCNumeric9 As Global.System.Data.DataColumn
        Private columnCNumeric10 As Global.System.Data.DataColumn
        Private columnCNumeric11 As Global.System.Data.DataColumn
        Private columnCNumeric12 As Global.System.Data.DataColumn
        Private columnCNumeric13 As Global.System.Data.DataColumn
        Private columnCNumeric14 As Global.System.Data.DataColumn
        Private columnCNumeric15 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CText1 to CText15, fifteen String columns at ordinals 195 to 209; the accessors below
        ''' expose CText1 to CText9 of them.
        ''' </summary>
        Private columnCText1 As Global.System.Data.DataColumn
        Private columnCText2 As Global.System.Data.DataColumn
        Private columnCText3 As Global.System.Data.DataColumn
        Private columnCText4 As Global.System.Data.DataColumn
        Private columnCText5 As Global.System.Data.DataColumn
        Private columnCText6 As Global.System.Data.DataColumn
        Private columnCText7 As Global.System.Data.DataColumn
        Private columnCText8 As Global.System.Data.DataColumn
        Private columnCText9 As Global.System.Data.DataColumn
        Private columnCText10 As Global.System.Data.DataColumn
        Private columnCText11 As Global.System.Data.DataColumn
        Private columnCText12 As Global.System.Data.DataColumn
        Private columnCText13 As Global.System.Data.DataColumn
        Private columnCText14 As Global.System.Data.DataColumn
        Private columnCText15 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CText41 to CText65, 25 String columns at ordinals 210 to 234.
        ''' </summary>
        Private columnCText41 As Global.System.Data.DataColumn
        Private columnCText42 As Global.System.Data.DataColumn
        Private columnCText43 As Global.System.Data.DataColumn
        Private columnCText44 As Global.System.Data.DataColumn
        Private columnCText45 As Global.System.Data.DataColumn
        Private columnCText46 As Global.System.Data.DataColumn
        Private columnCText47 As Global.System.Data.DataColumn
        Private columnCText48 As Global.System.Data.DataColumn
        Private columnCText49 As Global.System.Data.DataColumn
        Private columnCText50 As Global.System.Data.DataColumn
        Private columnCText51 As Global.System.Data.DataColumn
        Private columnCText52 As Global.System.Data.DataColumn
        Private columnCText53 As Global.System.Data.DataColumn
        Private columnCText54 As Global.System.Data.DataColumn
        Private columnCText55 As Global.System.Data.DataColumn
        Private columnCText56 As Global.System.Data.DataColumn
        Private columnCText57 As Global.System.Data.DataColumn
        Private columnCText58 As Global.System.Data.DataColumn
        Private columnCText59 As Global.System.Data.DataColumn
        Private columnCText60 As Global.System.Data.DataColumn
        Private columnCText61 As Global.System.Data.DataColumn
        Private columnCText62 As Global.System.Data.DataColumn
        Private columnCText63 As Global.System.Data.DataColumn
        Private columnCText64 As Global.System.Data.DataColumn
        Private columnCText65 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CBool11 to CBool20, ten Boolean columns at ordinals 235 to 244, separated from CBool1 to
        ''' CBool10 by more than two hundred columns.
        ''' </summary>
        Private columnCBool11 As Global.System.Data.DataColumn
        Private columnCBool12 As Global.System.Data.DataColumn
        Private columnCBool13 As Global.System.Data.DataColumn
        Private columnCBool14 As Global.System.Data.DataColumn
        Private columnCBool15 As Global.System.Data.DataColumn
        Private columnCBool16 As Global.System.Data.DataColumn
        Private columnCBool17 As Global.System.Data.DataColumn
        Private columnCBool18 As Global.System.Data.DataColumn
        Private columnCBool19 As Global.System.Data.DataColumn
        Private columnCBool20 As Global.System.Data.DataColumn
        ''' <summary>
        ''' CNumeric32 to CNumeric63, 32 Decimal columns at ordinals 245 to 276, the last of 277
        ''' columns in all: 65 String, 140 Boolean, 70 Decimal and 2 Guid.
        ''' </summary>
        Private columnCNumeric32 As Global.System.Data.DataColumn
        Private columnCNumeric33 As Global.System.Data.DataColumn
        Private columnCNumeric34 As Global.System.Data.DataColumn
        Private columnCNumeric35 As Global.System.Data.DataColumn
        Private columnCNumeric36 As Global.System.Data.DataColumn
        Private columnCNumeric37 As Global.System.Data.DataColumn
        Private columnCNumeric38 As Global.System.Data.DataColumn
        Private columnCNumeric39 As Global.System.Data.DataColumn
        Private columnCNumeric40 As Global.System.Data.DataColumn
        Private columnCNumeric41 As Global.System.Data.DataColumn
        Private columnCNumeric42 As Global.System.Data.DataColumn
        Private columnCNumeric43 As Global.System.Data.DataColumn
        Private columnCNumeric44 As Global.System.Data.DataColumn
        Private columnCNumeric45 As Global.System.Data.DataColumn
        Private columnCNumeric46 As Global.System.Data.DataColumn
        Private columnCNumeric47 As Global.System.Data.DataColumn
        Private columnCNumeric48 As Global.System.Data.DataColumn
        Private columnCNumeric49 As Global.System.Data.DataColumn
        Private columnCNumeric50 As Global.System.Data.DataColumn
        Private columnCNumeric51 As Global.System.Data.DataColumn
        Private columnCNumeric52 As Global.System.Data.DataColumn
        Private columnCNumeric53 As Global.System.Data.DataColumn
        Private columnCNumeric54 As Global.System.Data.DataColumn
        Private columnCNumeric55 As Global.System.Data.DataColumn
        Private columnCNumeric56 As Global.System.Data.DataColumn
        Private columnCNumeric57 As Global.System.Data.DataColumn
        Private columnCNumeric58 As Global.System.Data.DataColumn
        Private columnCNumeric59 As Global.System.Data.DataColumn
        Private columnCNumeric60 As Global.System.Data.DataColumn
        Private columnCNumeric61 As Global.System.Data.DataColumn
        Private columnCNumeric62 As Global.System.Data.DataColumn
        Private columnCNumeric63 As Global.System.Data.DataColumn

        ''' <summary>
        ''' The table builds its own schema here, so a ConsultationDataTable created on its own has
        ''' the same 277 columns and key as the one the set creates in InitClass.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' Set before InitClass and expected by the set's InitVars, which finds the table only
            ' under exactly this name; a different name would leave the Consultation property
            ' Nothing after a clone.
            Me.TableName = "Consultation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Browsable(False) keeps this out of property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted that are not yet accepted and excludes
                ' detached rows from NewConsultationRow, so a just-created row changes Count only
                ' once it is added.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ConsultationRow
            Get
                ' The index must lie between 0 and Count-1, otherwise Rows raises
                ' IndexOutOfRangeException. The cast succeeds because this table's rows are built
                ' by NewRowFromBuilder as ConsultationRow, and Deleted rows are returned here too.
                Return CType(Me.Rows(index), ConsultationRow)
            End Get
        End Property

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Lets For Each run over the table itself. Items come out as Object, so a loop
            ' variable declared As ConsultationRow casts each one, and rows marked Deleted are
            ' visited along with the rest.
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' DataTable.Clone copies the schema without rows, obtaining its empty instance from
        ''' CreateInstance below, which is what makes the cast to ConsultationDataTable valid.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ConsultationDataTable = CType(MyBase.Clone, ConsultationDataTable)
            ' The copy runs InitVars, the same step the set's InitVars takes for its table, before
            ' it is handed back, so its typed state refers to the copy and not to this table.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base asks this method for new instances when cloning. Returning a
        ''' ConsultationDataTable, whose constructor builds the full column set, keeps copies of the
        ''' table typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ConsultationDataTable()
        End Function

        ''' <summary>
        ''' Returns the key column object assigned in InitClass, for use with the row indexer, as in
        ''' row(table.ConsultationGUIDColumn), without a name lookup. Rows.Find still takes the key
        ''' value itself, for example Rows.Find(someGuid).
        ''' </summary>
        Public ReadOnly Property ConsultationGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsultationGUID
            End Get
        End Property

        ''' <summary>
        ''' AppointmentGUID column at ordinal 179: nullable, not unique, default Guid.Empty.
        ''' </summary>
        Public ReadOnly Property AppointmentGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        ''' <summary>
        ''' The accessors from here through CNumeric15Column each return one Decimal column of the
        ''' ordinal 180 to 194 block. CNumeric1 is ordinal 180, and a new row holds 0D in it.
        ''' </summary>
        Public ReadOnly Property CNumeric1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric1
            End Get
        End Property

        ''' <summary>
        ''' CNumeric2, ordinal 181; accepts DBNull, since only ConsultationGUID disallows it, and
        ''' starts as 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric2
            End Get
        End Property

        ''' <summary>
        ''' CNumeric3, ordinal 182, so ItemArray(182) of a row holds the same value as
        ''' row(CNumeric3Column).
        ''' </summary>
        Public ReadOnly Property CNumeric3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric3
            End Get
        End Property

        ''' <summary>
        ''' CNumeric4, ordinal 183, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric4
            End Get
        End Property

        ''' <summary>
        ''' CNumeric5, ordinal 184; a row from NewConsultationRow reads 0D here, not DBNull.
        ''' </summary>
        Public ReadOnly Property CNumeric5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric5
            End Get
        End Property

        ''' <summary>
        ''' CNumeric6, ordinal 185, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric6
            End Get
        End Property

        ''' <summary>
        ''' CNumeric7, ordinal 186; storing DBNull here is allowed and replaces the 0D default.
        ''' </summary>
        Public ReadOnly Property CNumeric7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric7
            End Get
        End Property

        ''' <summary>
        ''' CNumeric8, ordinal 187, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric8
            End Get
        End Property

        ''' <summary>
        ''' CNumeric9, ordinal 188, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric9
            End Get
        End Property

        ''' <summary>
        ''' CNumeric10, ordinal 189, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric10
            End Get
        End Property

        ''' <summary>
        ''' CNumeric11, ordinal 190, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric11
            End Get
        End Property

        ''' <summary>
        ''' CNumeric12, ordinal 191, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric12
            End Get
        End Property

        ''' <summary>
        ''' CNumeric13, ordinal 192, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric13
            End Get
        End Property

        ''' <summary>
        ''' CNumeric14, ordinal 193, Decimal with default 0D.
        ''' </summary>
        Public ReadOnly Property CNumeric14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric14
            End Get
        End Property

        ''' <summary>
        ''' CNumeric15, ordinal 194, the last of this block; CText1 follows it at 195.
        ''' </summary>
        Public ReadOnly Property CNumeric15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric15
            End Get
        End Property

        ''' <summary>
        ''' The accessors from here through CText9Column return String columns starting at ordinal
        ''' 195 with CText1. They default to "" and have no MaxLength, so text of any length is
        ''' stored.
        ''' </summary>
        Public ReadOnly Property CText1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText1
            End Get
        End Property

        ''' <summary>
        ''' CText2, ordinal 196, String with default "".
        ''' </summary>
        Public ReadOnly Property CText2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText2
            End Get
        End Property

        ''' <summary>
        ''' CText3, ordinal 197, String with default "".
        ''' </summary>
        Public ReadOnly Property CText3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText3
            End Get
        End Property

        ''' <summary>
        ''' CText4, ordinal 198, String with default "".
        ''' </summary>
        Public ReadOnly Property CText4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText4
            End Get
        End Property

        ''' <summary>
        ''' CText5, ordinal 199, String with default "".
        ''' </summary>
        Public ReadOnly Property CText5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText5
            End Get
        End Property

        ''' <summary>
        ''' CText6, ordinal 200; a new row reads "" here, which is distinct from DBNull.
        ''' </summary>
        Public ReadOnly Property CText6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText6
            End Get
        End Property

        ''' <summary>
        ''' CText7, ordinal 201, String with default "".
        ''' </summary>
        Public ReadOnly Property CText7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText7
            End Get
        End Property

        ''' <summary>
        ''' CText8, ordinal 202, String with default "".
        ''' </summary>
        Public ReadOnly Property CText8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText8
            End Get
        End Property

        ''' <summary>
        ''' CText9, ordinal 203, String with default "".
        ''' </summary>
        Public ReadOnly Property CText9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText9
            End Get
        End Property

        ''' <summary>
        ''' Rows.Add enforces the column rules. Two rows from NewConsultationRow both keep
        ''' ConsultationGUID = Guid.Empty unless it is changed, so the first add succeeds and the
        ''' second throws ConstraintException. A row that already belongs to this or another table
        ''' raises ArgumentException.
        ''' </summary>
        Public Overloads Sub AddConsultationRow(ByVal row As ConsultationRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The returned row is detached: it holds the InitClass defaults (0D, "", False,
        ''' Guid.Empty) and does not count in Count until AddConsultationRow.
        ''' </summary>
        Public Function NewConsultationRow() As ConsultationRow
            ' NewRow builds the row through NewRowFromBuilder below, which is why the cast to
            ' ConsultationRow holds.
            Return CType(Me.NewRow(), ConsultationRow)
        End Function

        ''' <summary>
        ''' Rows.Remove behaves as Delete followed by AcceptChanges, so the row disappears with no
        ''' pending deletion for an adapter to send; calling Delete on the row keeps one.
        ''' </summary>
        Public Sub RemoveConsultationRow(ByVal row As ConsultationRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The table's row factory: rows created by NewRow come from here, which the casts in Item
        ''' and NewConsultationRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ConsultationRow(builder)
        End Function

        ''' <summary>
        ''' The base allocates row arrays with this type, so the DataRow() returned by Select is a
        ''' ConsultationRow array at run time and can be cast as one.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ConsultationRow)
        End Function

        ''' <summary>
        ''' Builds all 277 columns in one pass. The Add order fixes each column's ordinal, the Guid
        ''' columns get their defaults and rules as they are created, and the type loop at the end
        ''' sets the value defaults before the primary key is declared.
        ''' </summary>
        Private Sub InitClass()
            ' First column added, so CText16 is ordinal 0 and ItemArray(0) of any row. Inserting a
            ' column anywhere in this sequence shifts the ordinal of every column after it.
            Me.columnCText16 = New Global.System.Data.DataColumn("CText16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText16)
            Me.columnCText17 = New Global.System.Data.DataColumn("CText17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText17)
            Me.columnCText18 = New Global.System.Data.DataColumn("CText18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText18)
            Me.columnCText19 = New Global.System.Data.DataColumn("CText19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText19)
            Me.columnCText20 = New Global.System.Data.DataColumn("CText20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText20)
            ' The first Boolean run starts at ordinal 5. These columns get no default at creation;
            ' the loop after the last Add sets it to False.
            Me.columnCBool1 = New Global.System.Data.DataColumn("CBool1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool1)
            Me.columnCBool2 = New Global.System.Data.DataColumn("CBool2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool2)
            Me.columnCBool3 = New Global.System.Data.DataColumn("CBool3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool3)
            Me.columnCBool4 = New Global.System.Data.DataColumn("CBool4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool4)
            Me.columnCBool5 = New Global.System.Data.DataColumn("CBool5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool5)
            Me.columnCBool6 = New Global.System.Data.DataColumn("CBool6", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool6)
            Me.columnCBool7 = New Global.System.Data.DataColumn("CBool7", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool7)
            Me.columnCBool8 = New Global.System.Data.DataColumn("CBool8", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool8)
            Me.columnCBool9 = New Global.System.Data.DataColumn("CBool9", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool9)
            Me.columnCBool10 = New Global.System.Data.DataColumn("CBool10", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool10)
            ' The CText21 to CText40 block follows at ordinals 15 to 34, still without defaults
            ' until the loop runs.
            Me.columnCText21 = New Global.System.Data.DataColumn("CText21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText21)
            Me.columnCText22 = New Global.System.Data.DataColumn("CText22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText22)
            Me.columnCText23 = New Global.System.Data.DataColumn("CText23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText23)
            Me.columnCText24 = New Global.System.Data.DataColumn("CText24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText24)
            Me.columnCText25 = New Global.System.Data.DataColumn("CText25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText25)
            Me.columnCText26 = New Global.System.Data.DataColumn("CText26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText26)
            Me.columnCText27 = New Global.System.Data.DataColumn("CText27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText27)
            Me.columnCText28 = New Global.System.Data.DataColumn("CText28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText28)
            Me.columnCText29 = New Global.System.Data.DataColumn("CText29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText29)
            Me.columnCText30 = New Global.System.Data.DataColumn("CText30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText30)
            Me.columnCText31 = New Global.System.Data.DataColumn("CText31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText31)
            Me.columnCText32 = New Global.System.Data.DataColumn("CText32", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText32)
            Me.columnCText33 = New Global.System.Data.DataColumn("CText33", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText33)
            Me.columnCText34 = New Global.System.Data.DataColumn("CText34", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText34)
            Me.columnCText35 = New Global.System.Data.DataColumn("CText35", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText35)
            Me.columnCText36 = New Global.System.Data.DataColumn("CText36", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText36)
            Me.columnCText37 = New Global.System.Data.DataColumn("CText37", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText37)
            Me.columnCText38 = New Global.System.Data.DataColumn("CText38", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText38)
            Me.columnCText39 = New Global.System.Data.DataColumn("CText39", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText39)
            Me.columnCText40 = New Global.System.Data.DataColumn("CText40", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText40)
            ' CBool89 follows CText40, not CBool11, so ordinals 35 to 68 belong to CBool89 through
            ' CBool122.
            Me.columnCBool89 = New Global.System.Data.DataColumn("CBool89", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool89)
            Me.columnCBool90 = New Global.System.Data.DataColumn("CBool90", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool90)
            Me.columnCBool91 = New Global.System.Data.DataColumn("CBool91", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool91)
            Me.columnCBool92 = New Global.System.Data.DataColumn("CBool92", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool92)
            Me.columnCBool93 = New Global.System.Data.DataColumn("CBool93", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool93)
            Me.columnCBool94 = New Global.System.Data.DataColumn("CBool94", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool94)
            Me.columnCBool95 = New Global.System.Data.DataColumn("CBool95", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool95)
            Me.columnCBool96 = New Global.System.Data.DataColumn("CBool96", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool96)
            Me.columnCBool97 = New Global.System.Data.DataColumn("CBool97", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool97)
            Me.columnCBool98 = New Global.System.Data.DataColumn("CBool98", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool98)
            Me.columnCBool99 = New Global.System.Data.DataColumn("CBool99", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool99)
            Me.columnCBool100 = New Global.System.Data.DataColumn("CBool100", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool100)
            Me.columnCBool101 = New Global.System.Data.DataColumn("CBool101", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool101)
            Me.columnCBool102 = New Global.System.Data.DataColumn("CBool102", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool102)
            Me.columnCBool103 = New Global.System.Data.DataColumn("CBool103", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool103)
            Me.columnCBool104 = New Global.System.Data.DataColumn("CBool104", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool104)
            Me.columnCBool105 = New Global.System.Data.DataColumn("CBool105", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool105)
            Me.columnCBool106 = New Global.System.Data.DataColumn("CBool106", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool106)
            Me.columnCBool107 = New Global.System.Data.DataColumn("CBool107", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool107)
            Me.columnCBool108 = New Global.System.Data.DataColumn("CBool108", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool108)
            Me.columnCBool109 = New Global.System.Data.DataColumn("CBool109", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool109)
            Me.columnCBool110 = New Global.System.Data.DataColumn("CBool110", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool110)
            Me.columnCBool111 = New Global.System.Data.DataColumn("CBool111", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool111)
            Me.columnCBool112 = New Global.System.Data.DataColumn("CBool112", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool112)
            Me.columnCBool113 = New Global.System.Data.DataColumn("CBool113", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool113)
            Me.columnCBool114 = New Global.System.Data.DataColumn("CBool114", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool114)
            Me.columnCBool115 = New Global.System.Data.DataColumn("CBool115", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool115)
            Me.columnCBool116 = New Global.System.Data.DataColumn("CBool116", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool116)
            Me.columnCBool117 = New Global.System.Data.DataColumn("CBool117", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool117)
            Me.columnCBool118 = New Global.System.Data.DataColumn("CBool118", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool118)
            Me.columnCBool119 = New Global.System.Data.DataColumn("CBool119", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool119)
            Me.columnCBool120 = New Global.System.Data.DataColumn("CBool120", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool120)
            Me.columnCBool121 = New Global.System.Data.DataColumn("CBool121", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool121)
            Me.columnCBool122 = New Global.System.Data.DataColumn("CBool122", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool122)
            ' CBool21 takes ordinal 69, and the run continues to CBool54 at 102.
            Me.columnCBool21 = New Global.System.Data.DataColumn("CBool21", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool21)
            Me.columnCBool22 = New Global.System.Data.DataColumn("CBool22", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool22)
            Me.columnCBool23 = New Global.System.Data.DataColumn("CBool23", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool23)
            Me.columnCBool24 = New Global.System.Data.DataColumn("CBool24", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool24)
            Me.columnCBool25 = New Global.System.Data.DataColumn("CBool25", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool25)
            Me.columnCBool26 = New Global.System.Data.DataColumn("CBool26", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool26)
            Me.columnCBool27 = New Global.System.Data.DataColumn("CBool27", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool27)
            Me.columnCBool28 = New Global.System.Data.DataColumn("CBool28", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool28)
            Me.columnCBool29 = New Global.System.Data.DataColumn("CBool29", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool29)
            Me.columnCBool30 = New Global.System.Data.DataColumn("CBool30", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool30)
            Me.columnCBool31 = New Global.System.Data.DataColumn("CBool31", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool31)
            Me.columnCBool32 = New Global.System.Data.DataColumn("CBool32", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool32)
            Me.columnCBool33 = New Global.System.Data.DataColumn("CBool33", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool33)
            Me.columnCBool34 = New Global.System.Data.DataColumn("CBool34", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool34)
            Me.columnCBool35 = New Global.System.Data.DataColumn("CBool35", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool35)
            Me.columnCBool36 = New Global.System.Data.DataColumn("CBool36", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool36)
            Me.columnCBool37 = New Global.System.Data.DataColumn("CBool37", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool37)
            Me.columnCBool38 = New Global.System.Data.DataColumn("CBool38", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool38)
            Me.columnCBool39 = New Global.System.Data.DataColumn("CBool39", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool39)
            Me.columnCBool40 = New Global.System.Data.DataColumn("CBool40", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool40)
            Me.columnCBool41 = New Global.System.Data.DataColumn("CBool41", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool41)
            Me.columnCBool42 = New Global.System.Data.DataColumn("CBool42", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool42)
            Me.columnCBool43 = New Global.System.Data.DataColumn("CBool43", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool43)
            Me.columnCBool44 = New Global.System.Data.DataColumn("CBool44", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool44)
            Me.columnCBool45 = New Global.System.Data.DataColumn("CBool45", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool45)
            Me.columnCBool46 = New Global.System.Data.DataColumn("CBool46", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool46)
            Me.columnCBool47 = New Global.System.Data.DataColumn("CBool47", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool47)
            Me.columnCBool48 = New Global.System.Data.DataColumn("CBool48", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool48)
            Me.columnCBool49 = New Global.System.Data.DataColumn("CBool49", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool49)
            Me.columnCBool50 = New Global.System.Data.DataColumn("CBool50", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool50)
            Me.columnCBool51 = New Global.System.Data.DataColumn("CBool51", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool51)
            Me.columnCBool52 = New Global.System.Data.DataColumn("CBool52", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool52)
            Me.columnCBool53 = New Global.System.Data.DataColumn("CBool53", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool53)
            Me.columnCBool54 = New Global.System.Data.DataColumn("CBool54", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool54)
            ' CBool123 to CBool140 fill ordinals 103 to 120, ending this stretch of Boolean
            ' columns before the first Decimal ones.
            Me.columnCBool123 = New Global.System.Data.DataColumn("CBool123", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool123)
            Me.columnCBool124 = New Global.System.Data.DataColumn("CBool124", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool124)
            Me.columnCBool125 = New Global.System.Data.DataColumn("CBool125", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool125)
            Me.columnCBool126 = New Global.System.Data.DataColumn("CBool126", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool126)
            Me.columnCBool127 = New Global.System.Data.DataColumn("CBool127", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool127)
            Me.columnCBool128 = New Global.System.Data.DataColumn("CBool128", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool128)
            Me.columnCBool129 = New Global.System.Data.DataColumn("CBool129", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool129)
            Me.columnCBool130 = New Global.System.Data.DataColumn("CBool130", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool130)
            Me.columnCBool131 = New Global.System.Data.DataColumn("CBool131", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool131)
            Me.columnCBool132 = New Global.System.Data.DataColumn("CBool132", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool132)
            Me.columnCBool133 = New Global.System.Data.DataColumn("CBool133", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool133)
            Me.columnCBool134 = New Global.System.Data.DataColumn("CBool134", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool134)
            Me.columnCBool135 = New Global.System.Data.DataColumn("CBool135", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool135)
            Me.columnCBool136 = New Global.System.Data.DataColumn("CBool136", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool136)
            Me.columnCBool137 = New Global.System.Data.DataColumn("CBool137", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool137)
            Me.columnCBool138 = New Global.System.Data.DataColumn("CBool138", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool138)
            Me.columnCBool139 = New Global.System.Data.DataColumn("CBool139", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool139)
            Me.columnCBool140 = New Global.System.Data.DataColumn("CBool140", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool140)
            ' First Decimal column, at ordinal 121; the loop later gives this and every other
            ' Decimal column the default 0D.
            Me.columnCNumeric16 = New Global.System.Data.DataColumn("CNumeric16", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric16)
            Me.columnCNumeric17 = New Global.System.Data.DataColumn("CNumeric17", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric17)
            Me.columnCNumeric18 = New Global.System.Data.DataColumn("CNumeric18", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric18)
            Me.columnCNumeric19 = New Global.System.Data.DataColumn("CNumeric19", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric19)
            Me.columnCNumeric20 = New Global.System.Data.DataColumn("CNumeric20", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric20)
            Me.columnCNumeric21 = New Global.System.Data.DataColumn("CNumeric21", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric21)
            Me.columnCNumeric22 = New Global.System.Data.DataColumn("CNumeric22", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric22)
            Me.columnCNumeric23 = New Global.System.Data.DataColumn("CNumeric23", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric23)
            Me.columnCNumeric24 = New Global.System.Data.DataColumn("CNumeric24", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric24)
            Me.columnCNumeric25 = New Global.System.Data.DataColumn("CNumeric25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric25)
            Me.columnCNumeric26 = New Global.System.Data.DataColumn("CNumeric26", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric26)
            Me.columnCNumeric27 = New Global.System.Data.DataColumn("CNumeric27", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric27)
            Me.columnCNumeric28 = New Global.System.Data.DataColumn("CNumeric28", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric28)
            Me.columnCNumeric29 = New Global.System.Data.DataColumn("CNumeric29", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric29)
            Me.columnCNumeric30 = New Global.System.Data.DataColumn("CNumeric30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric30)
            Me.columnCNumeric31 = New Global.System.Data.DataColumn("CNumeric31", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric31)
            ' CNumeric64 follows CNumeric31 at ordinal 137; CNumeric32 to CNumeric63 come much
            ' later, from 245 on.
            Me.columnCNumeric64 = New Global.System.Data.DataColumn("CNumeric64", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric64)
            Me.columnCNumeric65 = New Global.System.Data.DataColumn("CNumeric65", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric65)
            Me.columnCNumeric66 = New Global.System.Data.DataColumn("CNumeric66", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric66)
            Me.columnCNumeric67 = New Global.System.Data.DataColumn("CNumeric67", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric67)
            Me.columnCNumeric68 = New Global.System.Data.DataColumn("CNumeric68", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric68)
            Me.columnCNumeric69 = New Global.System.Data.DataColumn("CNumeric69", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric69)
            Me.columnCNumeric70 = New Global.System.Data.DataColumn("CNumeric70", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric70)
            ' The CBool55 to CBool88 run fills ordinals 144 to 177, ahead of the two Guid columns.
            Me.columnCBool55 = New Global.System.Data.DataColumn("CBool55", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool55)
            Me.columnCBool56 = New Global.System.Data.DataColumn("CBool56", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool56)
            Me.columnCBool57 = New Global.System.Data.DataColumn("CBool57", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool57)
            Me.columnCBool58 = New Global.System.Data.DataColumn("CBool58", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool58)
            Me.columnCBool59 = New Global.System.Data.DataColumn("CBool59", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool59)
            Me.columnCBool60 = New Global.System.Data.DataColumn("CBool60", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool60)
            Me.columnCBool61 = New Global.System.Data.DataColumn("CBool61", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool61)
            Me.columnCBool62 = New Global.System.Data.DataColumn("CBool62", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool62)
            Me.columnCBool63 = New Global.System.Data.DataColumn("CBool63", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool63)
            Me.columnCBool64 = New Global.System.Data.DataColumn("CBool64", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool64)
            Me.columnCBool65 = New Global.System.Data.DataColumn("CBool65", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool65)
            Me.columnCBool66 = New Global.System.Data.DataColumn("CBool66", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool66)
            Me.columnCBool67 = New Global.System.Data.DataColumn("CBool67", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool67)
            Me.columnCBool68 = New Global.System.Data.DataColumn("CBool68", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool68)
            Me.columnCBool69 = New Global.System.Data.DataColumn("CBool69", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool69)
            Me.columnCBool70 = New Global.System.Data.DataColumn("CBool70", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool70)
            Me.columnCBool71 = New Global.System.Data.DataColumn("CBool71", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool71)
            Me.columnCBool72 = New Global.System.Data.DataColumn("CBool72", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool72)
            Me.columnCBool73 = New Global.System.Data.DataColumn("CBool73", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool73)
            Me.columnCBool74 = New Global.System.Data.DataColumn("CBool74", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool74)
            Me.columnCBool75 = New Global.System.Data.DataColumn("CBool75", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool75)
            Me.columnCBool76 = New Global.System.Data.DataColumn("CBool76", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool76)
            Me.columnCBool77 = New Global.System.Data.DataColumn("CBool77", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool77)
            Me.columnCBool78 = New Global.System.Data.DataColumn("CBool78", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool78)
            Me.columnCBool79 = New Global.System.Data.DataColumn("CBool79", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool79)
            Me.columnCBool80 = New Global.System.Data.DataColumn("CBool80", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool80)
            Me.columnCBool81 = New Global.System.Data.DataColumn("CBool81", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool81)
            Me.columnCBool82 = New Global.System.Data.DataColumn("CBool82", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool82)
            Me.columnCBool83 = New Global.System.Data.DataColumn("CBool83", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool83)
            Me.columnCBool84 = New Global.System.Data.DataColumn("CBool84", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool84)
            Me.columnCBool85 = New Global.System.Data.DataColumn("CBool85", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool85)
            Me.columnCBool86 = New Global.System.Data.DataColumn("CBool86", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool86)
            Me.columnCBool87 = New Global.System.Data.DataColumn("CBool87", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool87)
            Me.columnCBool88 = New Global.System.Data.DataColumn("CBool88", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool88)
            ' The key column, ordinal 178, is typed System.Guid. None of the three type checks in
            ' the loop below match it, so the Guid.Empty default set next survives the loop.
            Me.columnConsultationGUID = New Global.System.Data.DataColumn("ConsultationGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            ' With this default, a row from NewConsultationRow starts with key Guid.Empty. It
            ' needs a distinct GUID before AddConsultationRow, or a second such row fails the
            ' uniqueness check.
            Me.columnConsultationGUID.DefaultValue = Global.System.Guid.Empty
            ' A row whose key has been set to DBNull cannot be added; Rows.Add raises
            ' NoNullAllowedException for it.
            Me.columnConsultationGUID.AllowDBNull = False
            ' Marking the column Unique gives it a UniqueConstraint within the table, so a second
            ' row with the same ConsultationGUID, Guid.Empty included, is rejected on add.
            Me.columnConsultationGUID.Unique = True
            MyBase.Columns.Add(Me.columnConsultationGUID)
            ' AppointmentGUID, ordinal 179: nullable, not unique, default Guid.Empty, and also
            ' left alone by the type loop.
            Me.columnAppointmentGUID = New Global.System.Data.DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.columnAppointmentGUID.DefaultValue = Global.System.Guid.Empty
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            ' CNumeric1 begins the fifteen Decimal columns at ordinals 180 to 194 that the
            ' CNumeric accessor properties expose.
            Me.columnCNumeric1 = New Global.System.Data.DataColumn("CNumeric1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric1)
            Me.columnCNumeric2 = New Global.System.Data.DataColumn("CNumeric2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric2)
            Me.columnCNumeric3 = New Global.System.Data.DataColumn("CNumeric3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric3)
            Me.columnCNumeric4 = New Global.System.Data.DataColumn("CNumeric4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric4)
            Me.columnCNumeric5 = New Global.System.Data.DataColumn("CNumeric5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric5)
            Me.columnCNumeric6 = New Global.System.Data.DataColumn("CNumeric6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric6)
            Me.columnCNumeric7 = New Global.System.Data.DataColumn("CNumeric7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric7)
            Me.columnCNumeric8 = New Global.System.Data.DataColumn("CNumeric8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric8)
            Me.columnCNumeric9 = New Global.System.Data.DataColumn("CNumeric9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric9)
            Me.columnCNumeric10 = New Global.System.Data.DataColumn("CNumeric10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric10)
            Me.columnCNumeric11 = New Global.System.Data.DataColumn("CNumeric11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric11)
            Me.columnCNumeric12 = New Global.System.Data.DataColumn("CNumeric12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric12)
            Me.columnCNumeric13 = New Global.System.Data.DataColumn("CNumeric13", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric13)
            Me.columnCNumeric14 = New Global.System.Data.DataColumn("CNumeric14", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric14)
            Me.columnCNumeric15 = New Global.System.Data.DataColumn("CNumeric15", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric15)
            ' CText1 through CText15 follow at ordinals 195 to 209.
            Me.columnCText1 = New Global.System.Data.DataColumn("CText1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText1)
            Me.columnCText2 = New Global.System.Data.DataColumn("CText2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText2)
            Me.columnCText3 = New Global.System.Data.DataColumn("CText3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText3)
            Me.columnCText4 = New Global.System.Data.DataColumn("CText4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText4)
            Me.columnCText5 = New Global.System.Data.DataColumn("CText5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText5)
            Me.columnCText6 = New Global.System.Data.DataColumn("CText6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText6)
            Me.columnCText7 = New Global.System.Data.DataColumn("CText7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText7)
            Me.columnCText8 = New Global.System.Data.DataColumn("CText8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText8)
            Me.columnCText9 = New Global.System.Data.DataColumn("CText9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText9)
            Me.columnCText10 = New Global.System.Data.DataColumn("CText10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText10)
            Me.columnCText11 = New Global.System.Data.DataColumn("CText11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText11)
            Me.columnCText12 = New Global.System.Data.DataColumn("CText12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText12)
            Me.columnCText13 = New Global.System.Data.DataColumn("CText13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText13)
            Me.columnCText14 = New Global.System.Data.DataColumn("CText14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText14)
            Me.columnCText15 = New Global.System.Data.DataColumn("CText15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText15)
            ' CText41 to CText65 take ordinals 210 to 234; CText41 comes directly after CText15,
            ' while CText16 to CText40 sit near the start.
            Me.columnCText41 = New Global.System.Data.DataColumn("CText41", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText41)
            Me.columnCText42 = New Global.System.Data.DataColumn("CText42", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText42)
            Me.columnCText43 = New Global.System.Data.DataColumn("CText43", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText43)
            Me.columnCText44 = New Global.System.Data.DataColumn("CText44", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText44)
            Me.columnCText45 = New Global.System.Data.DataColumn("CText45", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText45)
            Me.columnCText46 = New Global.System.Data.DataColumn("CText46", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText46)
            Me.columnCText47 = New Global.System.Data.DataColumn("CText47", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText47)
            Me.columnCText48 = New Global.System.Data.DataColumn("CText48", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText48)
            Me.columnCText49 = New Global.System.Data.DataColumn("CText49", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText49)
            Me.columnCText50 = New Global.System.Data.DataColumn("CText50", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText50)
            Me.columnCText51 = New Global.System.Data.DataColumn("CText51", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText51)
            Me.columnCText52 = New Global.System.Data.DataColumn("CText52", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText52)
            Me.columnCText53 = New Global.System.Data.DataColumn("CText53", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText53)
            Me.columnCText54 = New Global.System.Data.DataColumn("CText54", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText54)
            Me.columnCText55 = New Global.System.Data.DataColumn("CText55", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText55)
            Me.columnCText56 = New Global.System.Data.DataColumn("CText56", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText56)
            Me.columnCText57 = New Global.System.Data.DataColumn("CText57", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText57)
            Me.columnCText58 = New Global.System.Data.DataColumn("CText58", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText58)
            Me.columnCText59 = New Global.System.Data.DataColumn("CText59", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText59)
            Me.columnCText60 = New Global.System.Data.DataColumn("CText60", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText60)
            Me.columnCText61 = New Global.System.Data.DataColumn("CText61", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText61)
            Me.columnCText62 = New Global.System.Data.DataColumn("CText62", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText62)
            Me.columnCText63 = New Global.System.Data.DataColumn("CText63", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText63)
            Me.columnCText64 = New Global.System.Data.DataColumn("CText64", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText64)
            Me.columnCText65 = New Global.System.Data.DataColumn("CText65", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCText65)
            ' The last Boolean run, CBool11 to CBool20, at ordinals 235 to 244.
            Me.columnCBool11 = New Global.System.Data.DataColumn("CBool11", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool11)
            Me.columnCBool12 = New Global.System.Data.DataColumn("CBool12", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool12)
            Me.columnCBool13 = New Global.System.Data.DataColumn("CBool13", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool13)
            Me.columnCBool14 = New Global.System.Data.DataColumn("CBool14", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool14)
            Me.columnCBool15 = New Global.System.Data.DataColumn("CBool15", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool15)
            Me.columnCBool16 = New Global.System.Data.DataColumn("CBool16", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool16)
            Me.columnCBool17 = New Global.System.Data.DataColumn("CBool17", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool17)
            Me.columnCBool18 = New Global.System.Data.DataColumn("CBool18", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool18)
            Me.columnCBool19 = New Global.System.Data.DataColumn("CBool19", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool19)
            Me.columnCBool20 = New Global.System.Data.DataColumn("CBool20", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBool20)
            ' CNumeric32 to CNumeric63 close the schema at ordinals 245 to 276.
            Me.columnCNumeric32 = New Global.System.Data.DataColumn("CNumeric32", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric32)
            Me.columnCNumeric33 = New Global.System.Data.DataColumn("CNumeric33", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric33)
            Me.columnCNumeric34 = New Global.System.Data.DataColumn("CNumeric34", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric34)
            Me.columnCNumeric35 = New Global.System.Data.DataColumn("CNumeric35", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric35)
            Me.columnCNumeric36 = New Global.System.Data.DataColumn("CNumeric36", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric36)
            Me.columnCNumeric37 = New Global.System.Data.DataColumn("CNumeric37", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric37)
            Me.columnCNumeric38 = New Global.System.Data.DataColumn("CNumeric38", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric38)
            Me.columnCNumeric39 = New Global.System.Data.DataColumn("CNumeric39", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric39)
            Me.columnCNumeric40 = New Global.System.Data.DataColumn("CNumeric40", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric40)
            Me.columnCNumeric41 = New Global.System.Data.DataColumn("CNumeric41", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric41)
            Me.columnCNumeric42 = New Global.System.Data.DataColumn("CNumeric42", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric42)
            Me.columnCNumeric43 = New Global.System.Data.DataColumn("CNumeric43", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric43)
            Me.columnCNumeric44 = New Global.System.Data.DataColumn("CNumeric44", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric44)
            Me.columnCNumeric45 = New Global.System.Data.DataColumn("CNumeric45", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric45)
            Me.columnCNumeric46 = New Global.System.Data.DataColumn("CNumeric46", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric46)
            Me.columnCNumeric47 = New Global.System.Data.DataColumn("CNumeric47", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric47)
            Me.columnCNumeric48 = New Global.System.Data.DataColumn("CNumeric48", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric48)
            Me.columnCNumeric49 = New Global.System.Data.DataColumn("CNumeric49", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric49)
            Me.columnCNumeric50 = New Global.System.Data.DataColumn("CNumeric50", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric50)
            Me.columnCNumeric51 = New Global.System.Data.DataColumn("CNumeric51", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric51)
            Me.columnCNumeric52 = New Global.System.Data.DataColumn("CNumeric52", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric52)
            Me.columnCNumeric53 = New Global.System.Data.DataColumn("CNumeric53", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric53)
            Me.columnCNumeric54 = New Global.System.Data.DataColumn("CNumeric54", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric54)
            Me.columnCNumeric55 = New Global.System.Data.DataColumn("CNumeric55", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric55)
            Me.columnCNumeric56 = New Global.System.Data.DataColumn("CNumeric56", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric56)
            Me.columnCNumeric57 = New Global.System.Data.DataColumn("CNumeric57", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric57)
            Me.columnCNumeric58 = New Global.System.Data.DataColumn("CNumeric58", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric58)
            Me.columnCNumeric59 = New Global.System.Data.DataColumn("CNumeric59", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric59)
            Me.columnCNumeric60 = New Global.System.Data.DataColumn("CNumeric60", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric60)
            Me.columnCNumeric61 = New Global.System.Data.DataColumn("CNumeric61", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric61)
            Me.columnCNumeric62 = New Global.System.Data.DataColumn("CNumeric62", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumeric62)
            Me.columnCNumeric63 = New Global.System.Data.DataColumn("CNumeric63", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            ' Last Add. A column added after this point still has to come before the loop below,
            ' or it keeps DBNull as its default.
            MyBase.Columns.Add(Me.columnCNumeric63)
            ' A new consultation's fields hold 0, "" and False rather than nulls: the assessment panels bind to
            ' the typed row's values, which a null would throw from.
            For Each column As Global.System.Data.DataColumn In MyBase.Columns
                ' All 70 Decimal columns get 0D; the literal is already Decimal, so it matches the
                ' column type. Example: a new row's CNumeric40 reads 0D, not DBNull.
                If column.DataType Is GetType(Decimal) Then column.DefaultValue = 0D
                ' All 65 String columns get "". None of them sets a MaxLength, so any length of
                ' text is accepted.
                If column.DataType Is GetType(String) Then column.DefaultValue = ""
                ' All 140 Boolean columns get False. The checks compare exact types, so the two
                ' Guid columns keep their Guid.Empty defaults.
                If column.DataType Is GetType(Boolean) Then column.DefaultValue = False
            Next
            ' The last schema step, after the loop. It lets Rows.Find(guid) look up rows by
            ' ConsultationGUID and, together with the Unique setting, rejects a duplicate key on
            ' add with ConstraintException.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnConsultationGUID}
        End Sub
    End Class

    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
    End Class

End Class
End Namespace
