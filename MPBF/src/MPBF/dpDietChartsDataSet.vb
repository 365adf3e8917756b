' Keeps diet chart values in a typed DataSet with one table, Consultation, of thirteen columns:
' three GUIDs, an appointment date and nine decimals, CNumeric1 to CNumeric9. The set builds the
' table in InitClass and caches it in a field. The table builds and caches its columns the same
' way, and each ConsultationRow property reads and writes through those cached columns. InitVars
' at both levels re-reads the caches by name and must run after a clone or a table removal. Row
' changes pass from the base DataTable handlers to four typed events that carry a
' ConsultationRowChangeEvent.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpDietCharts data provider: one client's diet chart values per
''' consultation, with the appointment date. Its adapters (MPBF.SQL, MPBF.SQLCE) fill it; it has no
''' keys or relations.
''' </summary>
<Serializable()> _
Public Class dpDietChartsDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference behind the Consultation property. InitClass sets it at construction and
    ''' InitVars refreshes it; it is Nothing once no table named "Consultation" is left in Tables.
    ''' </summary>
    Private tableConsultation As ConsultationDataTable

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit hold the set in its initializing state while InitClass adds the
        ' table and its columns, so the schema is complete before EndInit returns.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached only after InitClass, so adding the Consultation table does
        ' not reach SchemaChanged. Removals from Tables and from Relations both lead back to
        ' InitVars.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Tells a designer to serialize the table's contents rather than treat the property as a
    ''' reference to replace.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Consultation() As ConsultationDataTable
        Get
            ' Returns the cached field rather than looking in Tables, so the result reflects the
            ' last InitClass or InitVars call.
            Return Me.tableConsultation
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' MyBase.Clone copies the schema but no rows, and the copy's Tables collection is built by
        ' the base class. InitVars then points the copy's cached field at its own "Consultation"
        ' table; without it, the copy's Consultation property would not match its Tables
        ' collection.
        Dim cln As dpDietChartsDataSet = CType(MyBase.Clone, dpDietChartsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name. If no table is named "Consultation", the field becomes Nothing
    ''' and the column refresh is skipped. A table of that name that is not a ConsultationDataTable
    ''' makes the CType throw.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableConsultation = CType(MyBase.Tables("Consultation"), ConsultationDataTable)
        If (Not (Me.tableConsultation) Is Nothing) Then
            Me.tableConsultation.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Add and Refresh actions are ignored. After Tables.Remove("Consultation"), for example,
        ' InitVars runs and the Consultation property returns Nothing.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        ' The set name and namespace are used when the set is written to or read from XML. Only
        ' then is the single table created and added.
        Me.DataSetName = "dpDietChartsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpDietCharts"
        Me.tableConsultation = New ConsultationDataTable()
        MyBase.Tables.Add(Me.tableConsultation)
    End Sub

    ''' <summary>
    ''' Signature shared by the four typed row events; the sender is the ConsultationDataTable that
    ''' raised the event.
    ''' </summary>
    Public Delegate Sub ConsultationRowChangeEventHandler(ByVal sender As Object, ByVal e As ConsultationRowChangeEvent)

    ''' <summary>
    ''' Typed table named "Consultation". Its columns are created once by InitClass and cached in
    ''' fields that both the column properties and the row accessors read.
    ''' </summary>
    <Serializable()> Public Class ConsultationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Cached columns, declared in the same order InitClass adds them; that order fixes the
        ''' positions used by the ItemArray in AddConsultationRow.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnAppointmentGUID As DataColumn
        Private columnAppointmentDate As DataColumn
        Private columnConsultationGUID As DataColumn
        Private columnCNumeric1 As DataColumn
        Private columnCNumeric2 As DataColumn
        Private columnCNumeric3 As DataColumn
        Private columnCNumeric4 As DataColumn
        Private columnCNumeric5 As DataColumn
        Private columnCNumeric6 As DataColumn
        Private columnCNumeric7 As DataColumn
        Private columnCNumeric8 As DataColumn
        Private columnCNumeric9 As DataColumn

        ''' <summary>
        ''' Each event is raised from the matching OnRow override below, after the base handling,
        ''' with the row cast to ConsultationRow.
        ''' </summary>
        Public Event ConsultationRowChanged As ConsultationRowChangeEventHandler
        Public Event ConsultationRowChanging As ConsultationRowChangeEventHandler
        Public Event ConsultationRowDeleted As ConsultationRowChangeEventHandler
        Public Event ConsultationRowDeleting As ConsultationRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name is set before anything else because the data set's InitVars finds this
            ' table by that exact name.
            Me.TableName = "Consultation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Equals Rows.Count, which still counts rows marked Deleted until their changes
                ' are accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ConsultationRow
            Get
                ' Indexes Rows directly, so valid indexes run from 0 to Count - 1 and anything
                ' else throws from Rows. The cast holds because NewRowFromBuilder makes every row
                ' of this table a ConsultationRow.
                Return CType(Me.Rows(index), ConsultationRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows untyped: each item is a ConsultationRow, but callers get Object and
            ' must cast.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' As with the data set, the base Clone copies only the schema. InitVars re-points the
            ' cached column fields at the copy's own columns; otherwise rows of the copy would
            ' index with columns of this table and throw.
            Dim cln As ConsultationDataTable = CType(MyBase.Clone, ConsultationDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddConsultationRow(ByVal row As ConsultationRow)
            ' Takes a row made by NewConsultationRow; a row that already belongs to a table is
            ' rejected by Rows.Add.
            Me.Rows.Add(row)
        End Sub

        Public Function AddConsultationRow(ByVal clientGUID As System.Guid, ByVal appointmentGUID As System.Guid, ByVal appointmentDate As Date, ByVal consultationGUID As System.Guid, ByVal cNumeric1 As Decimal, ByVal cNumeric2 As Decimal, ByVal cNumeric3 As Decimal, ByVal cNumeric4 As Decimal, ByVal cNumeric5 As Decimal, ByVal cNumeric6 As Decimal, ByVal cNumeric7 As Decimal, ByVal cNumeric8 As Decimal, ByVal cNumeric9 As Decimal) As ConsultationRow
            Dim rowConsultationRow As ConsultationRow = CType(Me.NewRow, ConsultationRow)
            ' ItemArray assigns by position, so the values must follow the InitClass column order:
            ' ClientGUID, AppointmentGUID, AppointmentDate, ConsultationGUID, then CNumeric1 to
            ' CNumeric9. Every parameter is a value type, so this overload never leaves a column
            ' DBNull; to leave one empty, use NewConsultationRow and the SetXNull methods.
            rowConsultationRow.ItemArray = New Object() {clientGUID, appointmentGUID, appointmentDate, consultationGUID, cNumeric1, cNumeric2, cNumeric3, cNumeric4, cNumeric5, cNumeric6, cNumeric7, cNumeric8, cNumeric9}
            Me.Rows.Add(rowConsultationRow)
            Return rowConsultationRow
        End Function

        Public Function NewConsultationRow() As ConsultationRow
            ' Returns a detached row whose thirteen values are all DBNull, since no column has a
            ' default. The row joins the table only through AddConsultationRow(row).
            Return CType(Me.NewRow, ConsultationRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base DataTable calls this whenever it creates a row, which is what makes every
            ' row here a ConsultationRow.
            Return New ConsultationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Reports the row type to the base table, matching the type NewRowFromBuilder builds.
            Return GetType(ConsultationRow)
        End Function

        Public Sub RemoveConsultationRow(ByVal row As ConsultationRow)
            ' Rows.Remove takes the row out of the collection at once instead of marking it
            ' Deleted, so no pending deletion is left for a later update to act on.
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                ' Column properties return the cached fields, so they are only as current as the
                ' last InitClass or InitVars call.
                Return Me.columnClientGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentGUIDColumn() As DataColumn
            Get
                Return Me.columnAppointmentGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentDateColumn() As DataColumn
            Get
                Return Me.columnAppointmentDate
            End Get
        End Property

        Public ReadOnly Property ConsultationGUIDColumn() As DataColumn
            Get
                Return Me.columnConsultationGUID
            End Get
        End Property

        ''' <summary>
        ''' CNumeric1Column to CNumeric9Column differ only in the field they return; the nine
        ''' columns share type and setup.
        ''' </summary>
        Public ReadOnly Property CNumeric1Column() As DataColumn
            Get
                Return Me.columnCNumeric1
            End Get
        End Property

        Public ReadOnly Property CNumeric2Column() As DataColumn
            Get
                Return Me.columnCNumeric2
            End Get
        End Property

        Public ReadOnly Property CNumeric3Column() As DataColumn
            Get
                Return Me.columnCNumeric3
            End Get
        End Property

        Public ReadOnly Property CNumeric4Column() As DataColumn
            Get
                Return Me.columnCNumeric4
            End Get
        End Property

        Public ReadOnly Property CNumeric5Column() As DataColumn
            Get
                Return Me.columnCNumeric5
            End Get
        End Property

        Public ReadOnly Property CNumeric6Column() As DataColumn
            Get
                Return Me.columnCNumeric6
            End Get
        End Property

        Public ReadOnly Property CNumeric7Column() As DataColumn
            Get
                Return Me.columnCNumeric7
            End Get
        End Property

        Public ReadOnly Property CNumeric8Column() As DataColumn
            Get
                Return Me.columnCNumeric8
            End Get
        End Property

        Public ReadOnly Property CNumeric9Column() As DataColumn
            Get
                Return Me.columnCNumeric9
            End Get
        End Property

        Friend Sub InitVars()
            ' Re-reads every column by name. A name not found leaves its field Nothing, and the
            ' row property that uses it then fails when called.
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnAppointmentDate = MyBase.Columns("AppointmentDate")
            Me.columnConsultationGUID = MyBase.Columns("ConsultationGUID")
            Me.columnCNumeric1 = MyBase.Columns("CNumeric1")
            Me.columnCNumeric2 = MyBase.Columns("CNumeric2")
            Me.columnCNumeric3 = MyBase.Columns("CNumeric3")
            Me.columnCNumeric4 = MyBase.Columns("CNumeric4")
            Me.columnCNumeric5 = MyBase.Columns("CNumeric5")
            Me.columnCNumeric6 = MyBase.Columns("CNumeric6")
            Me.columnCNumeric7 = MyBase.Columns("CNumeric7")
            Me.columnCNumeric8 = MyBase.Columns("CNumeric8")
            Me.columnCNumeric9 = MyBase.Columns("CNumeric9")
        End Sub

        Private Sub InitClass()
            ' Each column is typed, maps to an XML element and gets a spaced caption for display.
            ' AllowDBNull stays at its default of True and no DefaultValue is set, so any value
            ' may be DBNull.
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnAppointmentGUID = New DataColumn("AppointmentGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnAppointmentGUID.Caption = "Appointment GUID"
            MyBase.Columns.Add(Me.columnAppointmentGUID)
            Me.columnAppointmentDate = New DataColumn("AppointmentDate", GetType(System.DateTime), Nothing, MappingType.Element)
            Me.columnAppointmentDate.Caption = "Appointment Date"
            MyBase.Columns.Add(Me.columnAppointmentDate)
            Me.columnConsultationGUID = New DataColumn("ConsultationGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnConsultationGUID.Caption = "Consultation GUID"
            MyBase.Columns.Add(Me.columnConsultationGUID)
            ' The nine CNumeric columns are Decimal, so a value such as 12.5 is kept exactly
            ' rather than as a binary floating-point approximation.
            Me.columnCNumeric1 = New DataColumn("CNumeric1", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric1.Caption = "C Numeric1"
            MyBase.Columns.Add(Me.columnCNumeric1)
            Me.columnCNumeric2 = New DataColumn("CNumeric2", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric2.Caption = "C Numeric2"
            MyBase.Columns.Add(Me.columnCNumeric2)
            Me.columnCNumeric3 = New DataColumn("CNumeric3", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric3.Caption = "C Numeric3"
            MyBase.Columns.Add(Me.columnCNumeric3)
            Me.columnCNumeric4 = New DataColumn("CNumeric4", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric4.Caption = "C Numeric4"
            MyBase.Columns.Add(Me.columnCNumeric4)
            Me.columnCNumeric5 = New DataColumn("CNumeric5", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric5.Caption = "C Numeric5"
            MyBase.Columns.Add(Me.columnCNumeric5)
            Me.columnCNumeric6 = New DataColumn("CNumeric6", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric6.Caption = "C Numeric6"
            MyBase.Columns.Add(Me.columnCNumeric6)
            Me.columnCNumeric7 = New DataColumn("CNumeric7", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric7.Caption = "C Numeric7"
            MyBase.Columns.Add(Me.columnCNumeric7)
            Me.columnCNumeric8 = New DataColumn("CNumeric8", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric8.Caption = "C Numeric8"
            MyBase.Columns.Add(Me.columnCNumeric8)
            Me.columnCNumeric9 = New DataColumn("CNumeric9", GetType(System.Decimal), Nothing, MappingType.Element)
            Me.columnCNumeric9.Caption = "C Numeric9"
            MyBase.Columns.Add(Me.columnCNumeric9)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so the standard RowChanged event fires before
            ' ConsultationRowChanged. e.Action gives the kind of change, for instance Add when a
            ' row has just joined the table.
            MyBase.OnRowChanged(e)
            RaiseEvent ConsultationRowChanged(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised before the change takes effect, so handlers still see the row's values as
            ' they were before it.
            MyBase.OnRowChanging(e)
            RaiseEvent ConsultationRowChanging(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Raised after the row is marked Deleted; its current values can no longer be read at
            ' this point, only its original version.
            MyBase.OnRowDeleted(e)
            RaiseEvent ConsultationRowDeleted(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Raised before the row is marked Deleted, while its values can still be read.
            MyBase.OnRowDeleting(e)
            RaiseEvent ConsultationRowDeleting(Me, New ConsultationRowChangeEvent(CType(e.Row, ConsultationRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Row type built by the table through NewRowFromBuilder. Each property maps one column through
    ''' the owning table's cached column fields.
    ''' </summary>
    Public Class ConsultationRow
        Inherits DataRow
        ''' <summary>
        ''' Owning table, cast once in the constructor and used by every accessor to find its
        ''' column.
        ''' </summary>
        Private tableConsultation As ConsultationDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already tied the row to its table, so Me.Table is valid here. The
            ' constructor is Friend, so rows come only from the table.
            Me.tableConsultation = CType(Me.Table, ConsultationDataTable)
        End Sub

        Public Property ClientGUID() As System.Guid
            Get
                Try
                    ' If the value is DBNull, the cast throws InvalidCastException, which is
                    ' rethrown as StrongTypingException with the original as inner exception.
                    ' Check IsClientGUIDNull first when the value may be missing.
                    Return CType(Me(Me.tableConsultation.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' On a row attached to the table, this write raises the changing and changed
                ' events through the table's overrides.
                Me(Me.tableConsultation.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            ' The only check that avoids the StrongTypingException thrown by the getter.
            Return Me.IsNull(Me.tableConsultation.ClientGUIDColumn)
        End Function

        Public Sub SetClientGUIDNull()
            ' Writing DBNull is the only way to clear the value, since the typed setter accepts
            ' only a Guid.
            Me(Me.tableConsultation.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentGUID() As System.Guid
            Get
                Try
                    ' Same null rule as ClientGUID: a DBNull value surfaces as
                    ' StrongTypingException, not as Guid.Empty.
                    Return CType(Me(Me.tableConsultation.AppointmentGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AppointmentGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableConsultation.AppointmentGUIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.AppointmentGUIDColumn)
        End Function

        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableConsultation.AppointmentGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AppointmentDate() As Date
            Get
                Try
                    ' The column holds a full DateTime, so the returned value keeps any time part
                    ' the adapter stored.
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
            ' After this call, IsAppointmentDateNull returns True and the AppointmentDate getter
            ' throws.
            Me(Me.tableConsultation.AppointmentDateColumn) = System.Convert.DBNull
        End Sub

        Public Property ConsultationGUID() As System.Guid
            Get
                Try
                    ' A row from NewConsultationRow has no ConsultationGUID until one is set, so
                    ' reading it at once throws.
                    Return CType(Me(Me.tableConsultation.ConsultationGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ConsultationGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableConsultation.ConsultationGUIDColumn) = value
            End Set
        End Property

        Public Function IsConsultationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.ConsultationGUIDColumn)
        End Function

        Public Sub SetConsultationGUIDNull()
            Me(Me.tableConsultation.ConsultationGUIDColumn) = System.Convert.DBNull
        End Sub

        Public Property CNumeric1() As Decimal
            Get
                Try
                    ' A row added with cNumeric1 = 1.5D returns 1.5 here; a row from
                    ' NewConsultationRow throws until a value is written or read through
                    ' IsCNumeric1Null first.
                    Return CType(Me(Me.tableConsultation.CNumeric1Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' The Decimal is stored as given, with no rounding or range check beyond the
                ' Decimal type itself.
                Me(Me.tableConsultation.CNumeric1Column) = value
            End Set
        End Property

        Public Function IsCNumeric1Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric1Column)
        End Function

        Public Sub SetCNumeric1Null()
            ' Clears the value to DBNull; reading CNumeric1 afterwards throws
            ' StrongTypingException.
            Me(Me.tableConsultation.CNumeric1Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric2() As Decimal
            Get
                Try
                    ' Follows the same DBNull rule as CNumeric1: check IsCNumeric2Null before
                    ' reading a value that may be missing.
                    Return CType(Me(Me.tableConsultation.CNumeric2Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric2Column) = value
            End Set
        End Property

        Public Function IsCNumeric2Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric2Column)
        End Function

        Public Sub SetCNumeric2Null()
            Me(Me.tableConsultation.CNumeric2Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric3() As Decimal
            Get
                Try
                    ' A DBNull value in CNumeric3 is reported with the column name in the
                    ' StrongTypingException message.
                    Return CType(Me(Me.tableConsultation.CNumeric3Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric3 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric3Column) = value
            End Set
        End Property

        Public Function IsCNumeric3Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric3Column)
        End Function

        Public Sub SetCNumeric3Null()
            Me(Me.tableConsultation.CNumeric3Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric4() As Decimal
            Get
                Try
                    ' CNumeric4 to CNumeric9 each repeat this pattern, with their own Is...Null
                    ' and Set...Null pair.
                    Return CType(Me(Me.tableConsultation.CNumeric4Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric4 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric4Column) = value
            End Set
        End Property

        Public Function IsCNumeric4Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric4Column)
        End Function

        Public Sub SetCNumeric4Null()
            Me(Me.tableConsultation.CNumeric4Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric5() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric5Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric5 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric5Column) = value
            End Set
        End Property

        Public Function IsCNumeric5Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric5Column)
        End Function

        Public Sub SetCNumeric5Null()
            Me(Me.tableConsultation.CNumeric5Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric6() As Decimal
            Get
                Try
                    ' Reading CNumeric6 from a row whose value came back as DBNull throws; zero is
                    ' not substituted.
                    Return CType(Me(Me.tableConsultation.CNumeric6Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric6 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric6Column) = value
            End Set
        End Property

        Public Function IsCNumeric6Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric6Column)
        End Function

        Public Sub SetCNumeric6Null()
            Me(Me.tableConsultation.CNumeric6Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric7() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CNumeric7Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric7 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric7Column) = value
            End Set
        End Property

        Public Function IsCNumeric7Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric7Column)
        End Function

        Public Sub SetCNumeric7Null()
            Me(Me.tableConsultation.CNumeric7Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric8() As Decimal
            Get
                Try
                    ' A stored 0 is returned as 0, distinct from DBNull, which throws instead.
                    Return CType(Me(Me.tableConsultation.CNumeric8Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric8 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric8Column) = value
            End Set
        End Property

        Public Function IsCNumeric8Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric8Column)
        End Function

        Public Sub SetCNumeric8Null()
            Me(Me.tableConsultation.CNumeric8Column) = System.Convert.DBNull
        End Sub

        Public Property CNumeric9() As Decimal
            Get
                Try
                    ' CNumeric9 is the thirteenth and last position in the ItemArray used by
                    ' AddConsultationRow.
                    Return CType(Me(Me.tableConsultation.CNumeric9Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CNumeric9 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableConsultation.CNumeric9Column) = value
            End Set
        End Property

        Public Function IsCNumeric9Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric9Column)
        End Function

        Public Sub SetCNumeric9Null()
            ' Clears CNumeric9; the row stays in the table, with only this value emptied.
            Me(Me.tableConsultation.CNumeric9Column) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed events: the affected row and the DataRowAction, both fixed at
    ''' construction and exposed read-only.
    ''' </summary>
    Public Class ConsultationRowChangeEvent
        Inherits EventArgs
        Private eventRow As ConsultationRow
        Private eventAction As DataRowAction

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
