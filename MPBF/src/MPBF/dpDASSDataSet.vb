' A typed DataSet that holds one table, Consultation, with a Guid column, a date column and six
' Decimal columns. The constructor builds the table through InitClass and keeps it in a typed
' field. Clone and any table removal call InitVars, which points that field and the column fields
' back at whatever table and columns the collection actually holds. Rows come only from the
' table's NewRowFromBuilder, so every row is a ConsultationRow. Its getters turn a DBNull cell
' into StrongTypingException, and each base row event is raised again as a typed event.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpDASS data provider: one client's DASS scores per consultation, with the
''' appointment date, for the history chart. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no
''' keys or relations.
''' </summary>
<Serializable()> _
Public Class dpDASSDataSet
    Inherits DataSet
    ''' <summary>
    ''' Set by InitClass and rebound by InitVars. It is the same object as Tables("Consultation")
    ''' until a removal runs InitVars, and it becomes Nothing if that table has gone.
    ''' </summary>
    Private tableConsultation As ConsultationDataTable

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build, so the table and its columns are
        ' finished as one unit.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass, so adding the initial table never
        ' reaches SchemaChanged. Removals made after this point do.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility tells the designer to serialize the table's contents through this
    ''' property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Consultation() As ConsultationDataTable
        Get
            Return Me.tableConsultation
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The copy must have its typed field pointed at the table it actually holds, not at the
        ' one its own constructor built. InitVars does that, and also rebinds that table's column
        ' fields.
        Dim cln As dpDASSDataSet = CType(MyBase.Clone, dpDASSDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by name, so renaming the table breaks it. A missing table leaves the field
        ' Nothing, and a table of another type makes CType throw InvalidCastException.
        Me.tableConsultation = CType(MyBase.Tables("Consultation"), ConsultationDataTable)
        ' Skipped when no table is found, so the column fields are not touched.
        If (Not (Me.tableConsultation) Is Nothing) Then
            Me.tableConsultation.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. A Consultation table added later is not picked up until
        ' something else calls InitVars.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dpDASSDataSet"
        ' Written into the XML output of the data set as its namespace.
        Me.Namespace = "http://www.tempuri.org/dpDASS"
        Me.tableConsultation = New ConsultationDataTable()
        ' From here, the field and the collection entry refer to the same object.
        MyBase.Tables.Add(Me.tableConsultation)
    End Sub

    ''' <summary>
    ''' Shared by all four typed row events. The argument carries the row already cast to
    ''' ConsultationRow.
    ''' </summary>
    Public Delegate Sub ConsultationRowChangeEventHandler(ByVal sender As Object, ByVal e As ConsultationRowChangeEvent)

    ''' <summary>
    ''' Implements IEnumerable through Rows, so a For Each over the table visits every row,
    ''' including rows marked Deleted.
    ''' </summary>
    <Serializable()> Public Class ConsultationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' One field per column. InitClass fills these on construction and InitVars fills them
        ''' again by column name after a clone. The row accessors read their columns through these
        ''' fields.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnAppointmentDate As DataColumn
        Private columnCNumeric61 As DataColumn
        Private columnCNumeric62 As DataColumn
        Private columnCNumeric63 As DataColumn
        Private columnCNumeric64 As DataColumn
        Private columnCNumeric65 As DataColumn
        Private columnCNumeric66 As DataColumn

        ''' <summary>
        ''' Each typed event fires right after the matching base DataTable event, from the overrides
        ''' at the end of this class.
        ''' </summary>
        Public Event ConsultationRowChanged As ConsultationRowChangeEventHandler
        Public Event ConsultationRowChanging As ConsultationRowChangeEventHandler
        Public Event ConsultationRowDeleted As ConsultationRowChangeEventHandler
        Public Event ConsultationRowDeleting As ConsultationRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name must be set before InitClass, and it must stay "Consultation", because the
            ' data set's InitVars looks the table up by that name.
            Me.TableName = "Consultation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also counts rows marked Deleted that are not yet accepted. With three
                ' rows and one of them deleted, Count is still 3 until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ConsultationRow
            Get
                ' An index outside 0 to Count - 1 throws from the Rows collection.
                Return CType(Me.Rows(index), ConsultationRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields each row as Object. Each one is a ConsultationRow, so a typed
            ' For Each works.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' Same rebinding as the data set clone: the copy's column fields must point at the
            ' copy's own columns.
            Dim cln As ConsultationDataTable = CType(MyBase.Clone, ConsultationDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddConsultationRow(ByVal row As ConsultationRow)
            ' The row must come from NewConsultationRow on this table and must not already be
            ' attached, or Rows.Add throws.
            Me.Rows.Add(row)
        End Sub

        Public Function AddConsultationRow(ByVal clientGUID As System.Guid, ByVal appointmentDate As Date, ByVal cNumeric61 As Decimal, ByVal cNumeric62 As Decimal, ByVal cNumeric63 As Decimal, ByVal cNumeric64 As Decimal, ByVal cNumeric65 As Decimal, ByVal cNumeric66 As Decimal) As ConsultationRow
            Dim rowConsultationRow As ConsultationRow = CType(Me.NewRow, ConsultationRow)
            ' The array order must follow the column order set in InitClass. For example, (g, d,
            ' 1, 2, 3, 4, 5, 6) puts 1 into CNumeric61 and 6 into CNumeric66.
            rowConsultationRow.ItemArray = New Object() {clientGUID, appointmentDate, cNumeric61, cNumeric62, cNumeric63, cNumeric64, cNumeric65, cNumeric66}
            ' Adding the row raises RowChanging and RowChanged with action Add, and so the typed
            ' ConsultationRowChanging and ConsultationRowChanged events.
            Me.Rows.Add(rowConsultationRow)
            Return rowConsultationRow
        End Function

        Public Function NewConsultationRow() As ConsultationRow
            ' The new row is detached and every cell holds DBNull, because no column sets a
            ' default value. Each typed getter throws until its value is assigned.
            Return CType(Me.NewRow, ConsultationRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates is a ConsultationRow. The casts in Item,
            ' NewConsultationRow, AddConsultationRow and the event overrides rely on this.
            Return New ConsultationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base class which element type to use for row arrays, such as those
            ' returned by Select.
            Return GetType(ConsultationRow)
        End Function

        Public Sub RemoveConsultationRow(ByVal row As ConsultationRow)
            ' Rows.Remove drops the row at once instead of marking it Deleted, so no delete is
            ' recorded for a later update. Call Delete on the row when the removal must be
            ' persisted.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
            End Get
        End Property

        Public ReadOnly Property CNumeric61Column() As DataColumn
            Get
                Return Me.columnCNumeric61
            End Get
        End Property

        Public ReadOnly Property CNumeric62Column() As DataColumn
            Get
                Return Me.columnCNumeric62
            End Get
        End Property

        Public ReadOnly Property CNumeric63Column() As DataColumn
            Get
                Return Me.columnCNumeric63
            End Get
        End Property

        Public ReadOnly Property CNumeric64Column() As DataColumn
            Get
                Return Me.columnCNumeric64
            End Get
        End Property

        Public ReadOnly Property CNumeric65Column() As DataColumn
            Get
                Return Me.columnCNumeric65
            End Get
        End Property

        Public ReadOnly Property CNumeric66Column() As DataColumn
            Get
                Return Me.columnCNumeric66
            End Get
        End Property

        Friend Sub InitVars()
            ' A column missing from the collection leaves its field, and the matching column
            ' property, as Nothing.
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnCNumeric61 = MyBase.Columns("CNumeric61")
            Me.columnCNumeric62 = MyBase.Columns("CNumeric62")
            Me.columnCNumeric63 = MyBase.Columns("CNumeric63")
            Me.columnCNumeric64 = MyBase.Columns("CNumeric64")
            Me.columnCNumeric65 = MyBase.Columns("CNumeric65")
            Me.columnCNumeric66 = MyBase.Columns("CNumeric66")
        End Sub

        Private Sub InitClass()
            ' A Nothing expression makes this a plain stored column, and MappingType.Element
            ' writes it as a child element in XML. No column here sets AllowDBNull False or a
            ' MaxLength, so nulls are accepted in every cell.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            ' Caption is only the display text. Column lookups use the column name.
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentDate.Caption = "Appointment Date"
            MyBase.Columns.Add(Me.columnAppointmentDate)
            Me.columnCNumeric61 = New DataColumn("CNumeric61", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric61.Caption = "C Numeric61"
            MyBase.Columns.Add(Me.columnCNumeric61)
            Me.columnCNumeric62 = New DataColumn("CNumeric62", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric62.Caption = "C Numeric62"
            MyBase.Columns.Add(Me.columnCNumeric62)
            Me.columnCNumeric63 = New DataColumn("CNumeric63", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric63.Caption = "C Numeric63"
            MyBase.Columns.Add(Me.columnCNumeric63)
            Me.columnCNumeric64 = New DataColumn("CNumeric64", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric64.Caption = "C Numeric64"
            MyBase.Columns.Add(Me.columnCNumeric64)
            Me.columnCNumeric65 = New DataColumn("CNumeric65", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric65.Caption = "C Numeric65"
            MyBase.Columns.Add(Me.columnCNumeric65)
            Me.columnCNumeric66 = New DataColumn("CNumeric66", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric66.Caption = "C Numeric66"
            MyBase.Columns.Add(Me.columnCNumeric66)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The base call runs first, so handlers on the plain DataTable events see the change
            ' before the typed handlers. The event arguments are created even when no handler is
            ' attached.
            RaiseEvent ConsultationRowChanged(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' Raised before the change is committed. An exception thrown by a handler propagates
            ' out of the operation that made the change.
            RaiseEvent ConsultationRowChanging(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' By this point the row is already in the Deleted state.
            RaiseEvent ConsultationRowDeleted(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ConsultationRowDeleting(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub
    End Class

    Public Class ConsultationRow
        Inherits DataRow
        Private tableConsultation As ConsultationDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so that each accessor can reach its column object without
            ' casting Table again.
            Me.tableConsultation = CType(Me.Table, ConsultationDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' A DBNull cell makes this cast throw InvalidCastException. The getter
                    ' rethrows it as StrongTypingException with the original as the inner
                    ' exception, so call IsClientGUIDNull first.
                    Return CType(Me(Me.tableConsultation.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' A Guid value cannot be null, so storing DBNull goes through SetClientGUIDNull
                ' instead.
                Me(Me.tableConsultation.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            ' True only when the cell holds DBNull. It never throws on a null value.
            Return Me.IsNull(Me.tableConsultation.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            Me(Me.tableConsultation.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentDate() As Date
            Get
                Try
                    ' A DBNull cell makes the conversion to Date throw InvalidCastException, which
                    ' is rethrown as StrongTypingException.
                    Return CType(Me(Me.tableConsultation.AppointmentDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableConsultation.AppointmentDateColumn) = value
            End Set
        End Property

        Public Function IsAppointmentDateNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.AppointmentDateColumn)
        End Function

        Public Sub SetAppointmentDateNull()
            Me(Me.tableConsultation.AppointmentDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' CNumeric61 through CNumeric66 repeat one pattern: a Decimal getter that throws
        ''' StrongTypingException on DBNull, a setter, and a matching IsNull and SetNull pair.
        ''' </summary>
        Public Property CNumeric61() As Decimal
            Get
                Try
                    ' The same null rule applies here: on a DBNull cell the conversion to Decimal
                    ' throws, and the getter turns that into StrongTypingException.
                    Return CType(Me(Me.tableConsultation.CNumeric61Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric61 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric61Column) = value
            End Set
        End Property

        Public Function IsCNumeric61Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric61Column)
        End Function

        Public Sub SetCNumeric61Null()
            Me(Me.tableConsultation.CNumeric61Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric62() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric62Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric62 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric62Column) = value
            End Set
        End Property

        Public Function IsCNumeric62Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric62Column)
        End Function

        Public Sub SetCNumeric62Null()
            Me(Me.tableConsultation.CNumeric62Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric63() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric63Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric63 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric63Column) = value
            End Set
        End Property

        Public Function IsCNumeric63Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric63Column)
        End Function

        Public Sub SetCNumeric63Null()
            Me(Me.tableConsultation.CNumeric63Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric64() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric64Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric64 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric64Column) = value
            End Set
        End Property

        Public Function IsCNumeric64Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric64Column)
        End Function

        Public Sub SetCNumeric64Null()
            Me(Me.tableConsultation.CNumeric64Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric65() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric65Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric65 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric65Column) = value
            End Set
        End Property

        Public Function IsCNumeric65Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric65Column)
        End Function

        Public Sub SetCNumeric65Null()
            Me(Me.tableConsultation.CNumeric65Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric66() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric66Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric66 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric66Column) = value
            End Set
        End Property

        Public Function IsCNumeric66Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric66Column)
        End Function

        Public Sub SetCNumeric66Null()
            Me(Me.tableConsultation.CNumeric66Column) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction that the four typed events report.
    ''' </summary>
    Public Class ConsultationRowChangeEvent
        Inherits EventArgs
        Private eventRow As ConsultationRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The row is kept by reference, so reading Row later shows the row's current values, while
        ''' Action stays what was reported.
        ''' </summary>
        Public Sub New(ByVal row As ConsultationRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ConsultationRow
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
