' Holds the data behind the client reports in five tables. Client has eight columns describing a
' client, and ReferralReason, Supplements, MedicalConditions and Medications each have one string
' column. The data set's constructor creates the five typed tables, and each table builds its own
' columns. The data set and every table cache these objects in fields, and InitVars rebinds the
' fields by name after a clone or after a table is removed from Tables. Each table makes its rows
' instances of its own typed row class and re-raises the base row events as typed events. The row
' classes read and write through the owning table's cached columns, turning failed DBNull reads
' into StrongTypingException and offering Is...Null and Set...Null methods for each column.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed data set of the dpClientReports data provider: clients for the client reports, with the
''' referral reason, supplement, medical condition and medication lists. Its adapters (MPBF.SQL,
''' MPBF.SQLCE) fill it; it has no keys or relations.
''' </summary>
<Serializable()> _
Public Class dpClientReportsDataSet
    Inherits DataSet
    ''' <summary>
    ''' One cached reference per table, set in InitClass and re-read by name in InitVars. A field is
    ''' Nothing once its table has been removed from Tables, and the matching property then returns
    ''' Nothing.
    ''' </summary>
    Private tableClient As ClientDataTable
    Private tableReferralReason As ReferralReasonDataTable
    Private tableSupplements As SupplementsDataTable
    Private tableMedicalConditions As MedicalConditionsDataTable
    Private tableMedications As MedicationsDataTable

    ''' <summary>
    ''' All five tables are created inside BeginInit/EndInit. SchemaChanged is attached to the
    ''' Tables and Relations collections so that later removals rebind the cached fields.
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
    ''' The five table properties return the cached fields as they stand. Content visibility tells
    ''' designer code serialization to write each table's contents rather than a new table object.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            Return Me.tableClient
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ReferralReason() As ReferralReasonDataTable
        Get
            Return Me.tableReferralReason
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Supplements() As SupplementsDataTable
        Get
            Return Me.tableSupplements
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property MedicalConditions() As MedicalConditionsDataTable
        Get
            Return Me.tableMedicalConditions
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Medications() As MedicationsDataTable
        Get
            Return Me.tableMedications
        End Get
    End Property

    ''' <summary>
    ''' The base Clone builds a new object of this type holding a copy of the schema but no rows.
    ''' InitVars then points all five table fields, and each table's column fields, at the tables
    ''' the copy really holds.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dpClientReportsDataSet = CType(MyBase.Clone, dpClientReportsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Each lookup is checked on its own, so with one table removed the other four fields and their
    ''' column bindings are still refreshed. A table of the wrong type under one of these names
    ''' makes its CType throw.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableClient = CType(MyBase.Tables("Client"), ClientDataTable)
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
        Me.tableReferralReason = CType(MyBase.Tables("ReferralReason"), ReferralReasonDataTable)
        If (Not (Me.tableReferralReason) Is Nothing) Then
            Me.tableReferralReason.InitVars()
        End If
        Me.tableSupplements = CType(MyBase.Tables("Supplements"), SupplementsDataTable)
        If (Not (Me.tableSupplements) Is Nothing) Then
            Me.tableSupplements.InitVars()
        End If
        Me.tableMedicalConditions = CType(MyBase.Tables("MedicalConditions"), MedicalConditionsDataTable)
        If (Not (Me.tableMedicalConditions) Is Nothing) Then
            Me.tableMedicalConditions.InitVars()
        End If
        Me.tableMedications = CType(MyBase.Tables("Medications"), MedicationsDataTable)
        If (Not (Me.tableMedications) Is Nothing) Then
            Me.tableMedications.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions lead to a rebind. Re-adding a table under a removed name is an Add
    ''' action, so that field stays Nothing until InitVars runs again.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Tables receives the five tables in the order Client, ReferralReason, Supplements,
    ''' MedicalConditions, Medications, which becomes their index order in the collection.
    ''' DataSetName and Namespace are used when the set is written as XML.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dpClientReportsDataSet"
        Me.Namespace = "http://www.tempuri.org/dpClientReports"
        Me.tableClient = New ClientDataTable()
        MyBase.Tables.Add(Me.tableClient)
        Me.tableReferralReason = New ReferralReasonDataTable()
        MyBase.Tables.Add(Me.tableReferralReason)
        Me.tableSupplements = New SupplementsDataTable()
        MyBase.Tables.Add(Me.tableSupplements)
        Me.tableMedicalConditions = New MedicalConditionsDataTable()
        MyBase.Tables.Add(Me.tableMedicalConditions)
        Me.tableMedications = New MedicationsDataTable()
        MyBase.Tables.Add(Me.tableMedications)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events of ClientDataTable; the argument carries the row as a
    ''' ClientRow plus the base DataRowAction.
    ''' </summary>
    Public Delegate Sub ClientRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientRowChangeEvent)

    ''' <summary>
    ''' Enumerable through Rows and declared without any key, so several rows may carry the same
    ''' ClientGUID.
    ''' </summary>
    <Serializable()> Public Class ClientDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Eight column fields created by InitClass and re-read in InitVars. ClientRow reaches
        ''' every column through these fields, so they must belong to this table instance.
        ''' </summary>
        Private columnClientGUID As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnClientAge As DataColumn
        Private columnGender As DataColumn
        Private columnEthnicity As DataColumn
        Private columnFriendlyClientID As DataColumn
        Private columnPreferredName As DataColumn

        ''' <summary>
        ''' Raised by the On... overrides after the base table has raised its untyped event for the
        ''' same row.
        ''' </summary>
        Public Event ClientRowChanged As ClientRowChangeEventHandler
        Public Event ClientRowChanging As ClientRowChangeEventHandler
        Public Event ClientRowDeleted As ClientRowChangeEventHandler
        Public Event ClientRowDeleting As ClientRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' The name "Client" is set before InitClass and before the data set adds the table;
            ' the data set's InitVars finds the table by this name.
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Follows Rows.Count, which still includes rows marked Deleted until their changes are
        ''' accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Valid indexes run from 0 to Count - 1. The cast holds because NewRowFromBuilder makes
        ''' this table's rows as ClientRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        ''' <summary>
        ''' Hands out the Rows enumerator, so For Each yields Object items that are ClientRow at run
        ''' time. Changing Rows during the loop invalidates the enumerator.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The copy gets the columns but no rows; InitVars makes the copy's ...Column properties
        ''' return the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws for a row that already belongs to a table, this one included.
        ''' </summary>
        Public Sub AddClientRow(ByVal row As ClientRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' ItemArray assigns by position, so the arguments must follow the column order of
        ''' InitClass. For example, clientAge = 42, the fourth argument, lands at index 3 and is
        ''' stored as Int32 42 in ClientAge. Because clientGUID and clientAge are value types, this
        ''' overload always writes a Guid and an age and cannot leave those two columns DBNull.
        ''' </summary>
        Public Function AddClientRow(ByVal clientGUID As System.Guid, ByVal firstName As String, ByVal lastName As String, ByVal clientAge As Integer, ByVal gender As String, ByVal ethnicity As String, ByVal friendlyClientID As String, ByVal preferredName As String) As ClientRow
            Dim rowClientRow As ClientRow = CType(Me.NewRow, ClientRow)
            rowClientRow.ItemArray = New Object() {clientGUID, firstName, lastName, clientAge, gender, ethnicity, friendlyClientID, preferredName}
            ' Adding raises RowChanging and RowChanged with Action Add, which come back out as
            ' ClientRowChanging and ClientRowChanged.
            Me.Rows.Add(rowClientRow)
            Return rowClientRow
        End Function

        ''' <summary>
        ''' Returns a detached row whose eight columns are all DBNull, since none has a default
        ''' value; it joins the table only through AddClientRow(row).
        ''' </summary>
        Public Function NewClientRow() As ClientRow
            Return CType(Me.NewRow, ClientRow)
        End Function

        ''' <summary>
        ''' The base class creates this table's rows here, so the rows the table holds are ClientRow
        ''' objects and the casts in Item and the event overrides hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClientRow(builder)
        End Function

        ''' <summary>
        ''' Must name the same type that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ClientRow)
        End Function

        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted, so no deletion remains pending
        ''' in change tracking; ClientRow.Delete would keep one.
        ''' </summary>
        Public Sub RemoveClientRow(ByVal row As ClientRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The ...Column properties hand out the cached fields. A field is Nothing only if InitVars
        ''' found no column of that name, and the ClientRow property that uses it then fails.
        ''' </summary>
        Public ReadOnly Property ClientGUIDColumn() As DataColumn
            Get
                Return Me.columnClientGUID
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

        Public ReadOnly Property ClientAgeColumn() As DataColumn
            Get
                Return Me.columnClientAge
            End Get
        End Property

        Public ReadOnly Property GenderColumn() As DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property

        Public ReadOnly Property EthnicityColumn() As DataColumn
            Get
                Return Me.columnEthnicity
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        ''' <summary>
        ''' Looks the eight columns up by the names InitClass gives them; a missing name leaves its
        ''' field Nothing without raising an error here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnClientAge = MyBase.Columns("ClientAge")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columnEthnicity = MyBase.Columns("Ethnicity")
            Me.columnFriendlyClientID = MyBase.Columns("FriendlyClientID")
            Me.columnPreferredName = MyBase.Columns("PreferredName")
        End Sub

        ''' <summary>
        ''' The column order fixes the ItemArray positions that AddClientRow relies on. Each column
        ''' maps to an XML element and keeps the default AllowDBNull of True.
        ''' </summary>
        Private Sub InitClass()
            Me.columnClientGUID = New DataColumn("ClientGUID", GetType(System.Guid), Nothing, MappingType.Element)
            Me.columnClientGUID.Caption = "Client GUID"
            MyBase.Columns.Add(Me.columnClientGUID)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFirstName.Caption = "First Name"
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnLastName.Caption = "Last Name"
            MyBase.Columns.Add(Me.columnLastName)
            ' ClientAge is Int32 with no range restriction, so any integer, negative ones
            ' included, is stored as given.
            Me.columnClientAge = New DataColumn("ClientAge", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnClientAge.Caption = "Client Age"
            MyBase.Columns.Add(Me.columnClientAge)
            ' Gender and Ethnicity get no caption, so their Caption falls back to the column name.
            Me.columnGender = New DataColumn("Gender", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columnEthnicity = New DataColumn("Ethnicity", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnEthnicity)
            Me.columnFriendlyClientID = New DataColumn("FriendlyClientID", GetType(System.String), Nothing, MappingType.Element)
            Me.columnFriendlyClientID.Caption = "Friendly Client ID"
            MyBase.Columns.Add(Me.columnFriendlyClientID)
            Me.columnPreferredName = New DataColumn("PreferredName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnPreferredName.Caption = "Preferred Name"
            MyBase.Columns.Add(Me.columnPreferredName)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged handlers see the change before
            ' ClientRowChanged handlers do.
            MyBase.OnRowChanged(e)
            RaiseEvent ClientRowChanged(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ClientRowChanging(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' For a deletion the row is already Deleted here, so ClientRowDeleted handlers cannot
            ' read its typed properties; ClientRowDeleting handlers still can.
            RaiseEvent ClientRowDeleted(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ClientRowDeleting(Me, New ClientRowChangeEvent(CType(e.Row, ClientRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed view of a Client row. Each property maps to one column through the owning
    ''' ClientDataTable's cached column fields.
    ''' </summary>
    Public Class ClientRow
        Inherits DataRow
        ''' <summary>
        ''' Set in the constructor. A row never changes its table, so this reference stays valid for
        ''' the row's lifetime.
        ''' </summary>
        Private tableClient As ClientDataTable

        ''' <summary>
        ''' This Friend constructor is reached through NewRowFromBuilder; at that point Me.Table is
        ''' the ClientDataTable that asked for the row.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableClient = CType(Me.Table, ClientDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull GUID cannot be converted, so the InvalidCastException becomes a
        ''' StrongTypingException; IsClientGUIDNull tells whether a value is there.
        ''' </summary>
        Public Property ClientGUID() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableClient.ClientGUIDColumn), System.Guid)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                ' Assigning raises RowChanging and RowChanged, which surface as ClientRowChanging
                ' and ClientRowChanged.
                Me(Me.tableClient.ClientGUIDColumn) = value
            End Set
        End Property

        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientGUIDColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value; after this call IsClientGUIDNull returns True and the
        ''' getter throws.
        ''' </summary>
        Public Sub SetClientGUIDNull()
            Me(Me.tableClient.ClientGUIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull first name throws instead of coming back as Nothing, so check IsFirstNameNull
        ''' wherever names may be missing.
        ''' </summary>
        Public Property FirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FirstName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableClient.FirstNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' LastName follows the same rule: read IsLastNameNull before the getter when the surname
        ''' may not be recorded.
        ''' </summary>
        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LastName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableClient.LastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull age throws rather than reading as 0; IsClientAgeNull tells a missing age from a
        ''' stored zero.
        ''' </summary>
        Public Property ClientAge() As Integer
            Get
                Try
                    Return CType(Me(Me.tableClient.ClientAgeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ClientAge because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableClient.ClientAgeColumn) = value
            End Set
        End Property

        Public Function IsClientAgeNull() As Boolean
            Return Me.IsNull(Me.tableClient.ClientAgeColumn)
        End Function

        Public Sub SetClientAgeNull()
            Me(Me.tableClient.ClientAgeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Free text: the column enforces no list of allowed values, and a DBNull value throws in
        ''' the getter.
        ''' </summary>
        Public Property Gender() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.GenderColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Gender because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.GenderColumn) = value
            End Set
        End Property

        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableClient.GenderColumn)
        End Function

        Public Sub SetGenderNull()
            Me(Me.tableClient.GenderColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Like Gender, held as unrestricted text, and it throws on DBNull unless IsEthnicityNull
        ''' is checked first.
        ''' </summary>
        Public Property Ethnicity() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.EthnicityColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Ethnicity because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.EthnicityColumn) = value
            End Set
        End Property

        Public Function IsEthnicityNull() As Boolean
            Return Me.IsNull(Me.tableClient.EthnicityColumn)
        End Function

        Public Sub SetEthnicityNull()
            Me(Me.tableClient.EthnicityColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Stored as plain text with no uniqueness rule, so two Client rows may share a
        ''' FriendlyClientID.
        ''' </summary>
        Public Property FriendlyClientID() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.FriendlyClientIDColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value FriendlyClientID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.FriendlyClientIDColumn) = value
            End Set
        End Property

        Public Function IsFriendlyClientIDNull() As Boolean
            Return Me.IsNull(Me.tableClient.FriendlyClientIDColumn)
        End Function

        Public Sub SetFriendlyClientIDNull()
            Me(Me.tableClient.FriendlyClientIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The getter throws on DBNull like the others, so for a client without a preferred name,
        ''' call IsPreferredNameNull before reading the value.
        ''' </summary>
        Public Property PreferredName() As String
            Get
                Try
                    Return CType(Me(Me.tableClient.PreferredNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PreferredName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClient.PreferredNameColumn) = value
            End Set
        End Property

        Public Function IsPreferredNameNull() As Boolean
            Return Me.IsNull(Me.tableClient.PreferredNameColumn)
        End Function

        Public Sub SetPreferredNameNull()
            Me(Me.tableClient.PreferredNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction from the base event; both are fixed when the
    ''' object is built and exposed read-only.
    ''' </summary>
    Public Class ClientRowChangeEvent
        Inherits EventArgs
        Private eventRow As ClientRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ClientRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Tells handlers what happened to the row, such as Add, Change or Delete.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Signature of the four typed row events of ReferralReasonDataTable.
    ''' </summary>
    Public Delegate Sub ReferralReasonRowChangeEventHandler(ByVal sender As Object, ByVal e As ReferralReasonRowChangeEvent)

    ''' <summary>
    ''' A one-column list of reason strings. The table holds no client GUID, so its rows cannot be
    ''' tied to a row of Client within this data set.
    ''' </summary>
    <Serializable()> Public Class ReferralReasonDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' The only column field; the ReferralReason property of each row reads and writes through
        ''' it.
        ''' </summary>
        Private columnReferralReason As DataColumn

        Public Event ReferralReasonRowChanged As ReferralReasonRowChangeEventHandler
        Public Event ReferralReasonRowChanging As ReferralReasonRowChangeEventHandler
        Public Event ReferralReasonRowDeleted As ReferralReasonRowChangeEventHandler
        Public Event ReferralReasonRowDeleting As ReferralReasonRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' Named "ReferralReason" before the data set adds it, which is the name the data set's
            ' InitVars looks up.
            Me.TableName = "ReferralReason"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Counts all rows in Rows, including ones marked Deleted and not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because rows of this table come from NewRowFromBuilder as
        ''' ReferralReasonRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReferralReasonRow
            Get
                Return CType(Me.Rows(index), ReferralReasonRow)
            End Get
        End Property

        ''' <summary>
        ''' For Each over the table yields ReferralReasonRow objects typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The copy has no rows; InitVars rebinds the single column field to the copy's own column.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As ReferralReasonDataTable = CType(MyBase.Clone, ReferralReasonDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Throws if the row already belongs to a table.
        ''' </summary>
        Public Sub AddReferralReasonRow(ByVal row As ReferralReasonRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Puts the one value at index 0 of ItemArray. The column has no unique constraint, so
        ''' adding the same reason twice gives two rows.
        ''' </summary>
        Public Function AddReferralReasonRow(ByVal referralReason As String) As ReferralReasonRow
            Dim rowReferralReasonRow As ReferralReasonRow = CType(Me.NewRow, ReferralReasonRow)
            rowReferralReasonRow.ItemArray = New Object() {referralReason}
            Me.Rows.Add(rowReferralReasonRow)
            Return rowReferralReasonRow
        End Function

        ''' <summary>
        ''' Detached row whose one column starts as DBNull until it is set.
        ''' </summary>
        Public Function NewReferralReasonRow() As ReferralReasonRow
            Return CType(Me.NewRow, ReferralReasonRow)
        End Function

        ''' <summary>
        ''' The base class creates this table's rows through here, which keeps them
        ''' ReferralReasonRow objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReferralReasonRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReferralReasonRow)
        End Function

        ''' <summary>
        ''' Removes the row outright, leaving no pending deletion; calling Delete on the row marks
        ''' it instead.
        ''' </summary>
        Public Sub RemoveReferralReasonRow(ByVal row As ReferralReasonRow)
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property ReferralReasonColumn() As DataColumn
            Get
                Return Me.columnReferralReason
            End Get
        End Property

        ''' <summary>
        ''' Re-reads the column by name; the field is Nothing if the table lacks a "ReferralReason"
        ''' column.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferralReason = MyBase.Columns("ReferralReason")
        End Sub

        ''' <summary>
        ''' A single String column with DBNull allowed, no default value and no constraint.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferralReason = New DataColumn("ReferralReason", GetType(System.String), Nothing, MappingType.Element)
            Me.columnReferralReason.Caption = "Referral Reason"
            MyBase.Columns.Add(Me.columnReferralReason)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Untyped RowChanged handlers run before ReferralReasonRowChanged handlers.
            MyBase.OnRowChanged(e)
            RaiseEvent ReferralReasonRowChanged(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReferralReasonRowChanging(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' The row is already Deleted when this fires, so reading ReferralReason in a handler
            ' throws.
            MyBase.OnRowDeleted(e)
            RaiseEvent ReferralReasonRowDeleted(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReferralReasonRowDeleting(Me, New ReferralReasonRowChangeEvent(CType(e.Row, ReferralReasonRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' A row with a single typed property over the ReferralReason column.
    ''' </summary>
    Public Class ReferralReasonRow
        Inherits DataRow
        Private tableReferralReason As ReferralReasonDataTable

        ''' <summary>
        ''' Reached only through NewRowFromBuilder; caches the owning table for the column lookups.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableReferralReason = CType(Me.Table, ReferralReasonDataTable)
        End Sub

        ''' <summary>
        ''' For a DBNull reason the conversion fails and is rewrapped as StrongTypingException
        ''' rather than returned as Nothing.
        ''' </summary>
        Public Property ReferralReason() As String
            Get
                Try
                    Return CType(Me(Me.tableReferralReason.ReferralReasonColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ReferralReason because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableReferralReason.ReferralReasonColumn) = value
            End Set
        End Property

        Public Function IsReferralReasonNull() As Boolean
            Return Me.IsNull(Me.tableReferralReason.ReferralReasonColumn)
        End Function

        ''' <summary>
        ''' After this call IsReferralReasonNull returns True and the getter throws.
        ''' </summary>
        Public Sub SetReferralReasonNull()
            Me(Me.tableReferralReason.ReferralReasonColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the ReferralReason events: the typed row and the action, both read-only.
    ''' </summary>
    Public Class ReferralReasonRowChangeEvent
        Inherits EventArgs
        Private eventRow As ReferralReasonRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As ReferralReasonRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ReferralReasonRow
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

    ''' <summary>
    ''' Signature of the four typed row events of SupplementsDataTable.
    ''' </summary>
    Public Delegate Sub SupplementsRowChangeEventHandler(ByVal sender As Object, ByVal e As SupplementsRowChangeEvent)

    ''' <summary>
    ''' A one-column list of supplement descriptions, with no column linking a row to a client.
    ''' </summary>
    <Serializable()> Public Class SupplementsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' The column used by SupplementsRow.SupplementDescription; InitVars keeps it bound to this
        ''' table's column.
        ''' </summary>
        Private columnSupplementDescription As DataColumn

        Public Event SupplementsRowChanged As SupplementsRowChangeEventHandler
        Public Event SupplementsRowChanging As SupplementsRowChangeEventHandler
        Public Event SupplementsRowDeleted As SupplementsRowChangeEventHandler
        Public Event SupplementsRowDeleting As SupplementsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "Supplements" is the name the data set's InitVars looks up.
            Me.TableName = "Supplements"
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
        ''' Fails for an index outside 0 to Count - 1; the cast holds because rows are built as
        ''' SupplementsRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As SupplementsRow
            Get
                Return CType(Me.Rows(index), SupplementsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerator of Rows; adding or removing rows while looping makes the next step throw.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Rebinds the column field on the row-less copy so SupplementDescriptionColumn returns the
        ''' copy's column.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As SupplementsDataTable = CType(MyBase.Clone, SupplementsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddSupplementsRow(ByVal row As SupplementsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Puts one value at index 0; duplicate descriptions are accepted as separate rows.
        ''' </summary>
        Public Function AddSupplementsRow(ByVal supplementDescription As String) As SupplementsRow
            Dim rowSupplementsRow As SupplementsRow = CType(Me.NewRow, SupplementsRow)
            rowSupplementsRow.ItemArray = New Object() {supplementDescription}
            Me.Rows.Add(rowSupplementsRow)
            Return rowSupplementsRow
        End Function

        ''' <summary>
        ''' Detached and DBNull until set; the row joins the table through AddSupplementsRow(row).
        ''' </summary>
        Public Function NewSupplementsRow() As SupplementsRow
            Return CType(Me.NewRow, SupplementsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SupplementsRow(builder)
        End Function

        ''' <summary>
        ''' Must agree with NewRowFromBuilder on SupplementsRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SupplementsRow)
        End Function

        ''' <summary>
        ''' Removes the row outright instead of marking it Deleted.
        ''' </summary>
        Public Sub RemoveSupplementsRow(ByVal row As SupplementsRow)
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property SupplementDescriptionColumn() As DataColumn
            Get
                Return Me.columnSupplementDescription
            End Get
        End Property

        ''' <summary>
        ''' Rebinds the field by name; it is Nothing if no "SupplementDescription" column exists.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnSupplementDescription = MyBase.Columns("SupplementDescription")
        End Sub

        ''' <summary>
        ''' A single String column that allows DBNull and maps to an XML element.
        ''' </summary>
        Private Sub InitClass()
            Me.columnSupplementDescription = New DataColumn("SupplementDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnSupplementDescription.Caption = "Supplement Description"
            MyBase.Columns.Add(Me.columnSupplementDescription)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base event is raised first, then SupplementsRowChanged.
            MyBase.OnRowChanged(e)
            RaiseEvent SupplementsRowChanged(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SupplementsRowChanging(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SupplementsRowDeleted(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Deleting fires while the row can still be read; by SupplementsRowDeleted the row is
            ' already in the Deleted state.
            MyBase.OnRowDeleting(e)
            RaiseEvent SupplementsRowDeleting(Me, New SupplementsRowChangeEvent(CType(e.Row, SupplementsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' A row with one typed property over the SupplementDescription column of its owning table.
    ''' </summary>
    Public Class SupplementsRow
        Inherits DataRow
        Private tableSupplements As SupplementsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableSupplements = CType(Me.Table, SupplementsDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull description throws StrongTypingException; check IsSupplementDescriptionNull
        ''' before reading.
        ''' </summary>
        Public Property SupplementDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSupplements.SupplementDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SupplementDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSupplements.SupplementDescriptionColumn) = value
            End Set
        End Property

        Public Function IsSupplementDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSupplements.SupplementDescriptionColumn)
        End Function

        ''' <summary>
        ''' After this call IsSupplementDescriptionNull returns True.
        ''' </summary>
        Public Sub SetSupplementDescriptionNull()
            Me(Me.tableSupplements.SupplementDescriptionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the Supplements events, set once in the constructor.
    ''' </summary>
    Public Class SupplementsRowChangeEvent
        Inherits EventArgs
        Private eventRow As SupplementsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As SupplementsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SupplementsRow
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

    ''' <summary>
    ''' Signature of the four typed row events of MedicalConditionsDataTable.
    ''' </summary>
    Public Delegate Sub MedicalConditionsRowChangeEventHandler(ByVal sender As Object, ByVal e As MedicalConditionsRowChangeEvent)

    ''' <summary>
    ''' A one-column list of medical condition descriptions, with no key and no link to a Client
    ''' row.
    ''' </summary>
    <Serializable()> Public Class MedicalConditionsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' The column behind MedicalConditionsRow.MedicalConditionDescription.
        ''' </summary>
        Private columnMedicalConditionDescription As DataColumn

        Public Event MedicalConditionsRowChanged As MedicalConditionsRowChangeEventHandler
        Public Event MedicalConditionsRowChanging As MedicalConditionsRowChangeEventHandler
        Public Event MedicalConditionsRowDeleted As MedicalConditionsRowChangeEventHandler
        Public Event MedicalConditionsRowDeleting As MedicalConditionsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "MedicalConditions" is the name the data set's InitVars uses to find this table.
            Me.TableName = "MedicalConditions"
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
        ''' Index 0 to Count - 1; rows are MedicalConditionsRow because NewRowFromBuilder creates
        ''' them.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MedicalConditionsRow
            Get
                Return CType(Me.Rows(index), MedicalConditionsRow)
            End Get
        End Property

        ''' <summary>
        ''' Hands out the Rows enumerator; its items are typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Copy without rows, with its column field rebound by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As MedicalConditionsDataTable = CType(MyBase.Clone, MedicalConditionsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddMedicalConditionsRow(ByVal row As MedicalConditionsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Puts the single value at ItemArray index 0; the same description may be added more than
        ''' once.
        ''' </summary>
        Public Function AddMedicalConditionsRow(ByVal medicalConditionDescription As String) As MedicalConditionsRow
            Dim rowMedicalConditionsRow As MedicalConditionsRow = CType(Me.NewRow, MedicalConditionsRow)
            rowMedicalConditionsRow.ItemArray = New Object() {medicalConditionDescription}
            Me.Rows.Add(rowMedicalConditionsRow)
            Return rowMedicalConditionsRow
        End Function

        ''' <summary>
        ''' Returns a detached row with a DBNull description.
        ''' </summary>
        Public Function NewMedicalConditionsRow() As MedicalConditionsRow
            Return CType(Me.NewRow, MedicalConditionsRow)
        End Function

        ''' <summary>
        ''' The base class creates this table's rows through here as MedicalConditionsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MedicalConditionsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MedicalConditionsRow)
        End Function

        ''' <summary>
        ''' Removes the row outright; no Deleted state is left behind.
        ''' </summary>
        Public Sub RemoveMedicalConditionsRow(ByVal row As MedicalConditionsRow)
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property MedicalConditionDescriptionColumn() As DataColumn
            Get
                Return Me.columnMedicalConditionDescription
            End Get
        End Property

        ''' <summary>
        ''' Re-reads the single column by name after a clone or removal.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMedicalConditionDescription = MyBase.Columns("MedicalConditionDescription")
        End Sub

        ''' <summary>
        ''' A String column with DBNull allowed and no constraint.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMedicalConditionDescription = New DataColumn("MedicalConditionDescription", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMedicalConditionDescription.Caption = "Medical Condition Description"
            MyBase.Columns.Add(Me.columnMedicalConditionDescription)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MedicalConditionsRowChanged(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MedicalConditionsRowChanging(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' When this runs the row is already Deleted, so MedicalConditionsRowDeleted handlers
            ' cannot read its description.
            MyBase.OnRowDeleted(e)
            RaiseEvent MedicalConditionsRowDeleted(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MedicalConditionsRowDeleting(Me, New MedicalConditionsRowChangeEvent(CType(e.Row, MedicalConditionsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' A row with one typed property over the MedicalConditionDescription column.
    ''' </summary>
    Public Class MedicalConditionsRow
        Inherits DataRow
        Private tableMedicalConditions As MedicalConditionsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMedicalConditions = CType(Me.Table, MedicalConditionsDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull value fails the conversion and is rewrapped as StrongTypingException.
        ''' </summary>
        Public Property MedicalConditionDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableMedicalConditions.MedicalConditionDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MedicalConditionDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMedicalConditions.MedicalConditionDescriptionColumn) = value
            End Set
        End Property

        Public Function IsMedicalConditionDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMedicalConditions.MedicalConditionDescriptionColumn)
        End Function

        ''' <summary>
        ''' After this call IsMedicalConditionDescriptionNull returns True.
        ''' </summary>
        Public Sub SetMedicalConditionDescriptionNull()
            Me(Me.tableMedicalConditions.MedicalConditionDescriptionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the MedicalConditions events: the typed row and the action.
    ''' </summary>
    Public Class MedicalConditionsRowChangeEvent
        Inherits EventArgs
        Private eventRow As MedicalConditionsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MedicalConditionsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MedicalConditionsRow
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

    ''' <summary>
    ''' Signature of the four typed row events of MedicationsDataTable.
    ''' </summary>
    Public Delegate Sub MedicationsRowChangeEventHandler(ByVal sender As Object, ByVal e As MedicationsRowChangeEvent)

    ''' <summary>
    ''' A one-column list of medication names, with no key and no link to a Client row.
    ''' </summary>
    <Serializable()> Public Class MedicationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' The column behind MedicationsRow.Medication.
        ''' </summary>
        Private columnMedication As DataColumn

        Public Event MedicationsRowChanged As MedicationsRowChangeEventHandler
        Public Event MedicationsRowChanging As MedicationsRowChangeEventHandler
        Public Event MedicationsRowDeleted As MedicationsRowChangeEventHandler
        Public Event MedicationsRowDeleting As MedicationsRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            ' "Medications" is the name the data set's InitVars looks up.
            Me.TableName = "Medications"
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
        ''' The cast holds because rows are built by NewRowFromBuilder as MedicationsRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MedicationsRow
            Get
                Return CType(Me.Rows(index), MedicationsRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerator of Rows, invalidated if rows are added or removed during the loop.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Copy without rows; InitVars rebinds MedicationColumn to the copy's column.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As MedicationsDataTable = CType(MyBase.Clone, MedicationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddMedicationsRow(ByVal row As MedicationsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' One value at index 0; repeated medication names become separate rows.
        ''' </summary>
        Public Function AddMedicationsRow(ByVal medication As String) As MedicationsRow
            Dim rowMedicationsRow As MedicationsRow = CType(Me.NewRow, MedicationsRow)
            rowMedicationsRow.ItemArray = New Object() {medication}
            Me.Rows.Add(rowMedicationsRow)
            Return rowMedicationsRow
        End Function

        ''' <summary>
        ''' Detached row whose Medication starts as DBNull.
        ''' </summary>
        Public Function NewMedicationsRow() As MedicationsRow
            Return CType(Me.NewRow, MedicationsRow)
        End Function

        ''' <summary>
        ''' Creates the rows of this table as MedicationsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MedicationsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MedicationsRow)
        End Function

        ''' <summary>
        ''' Removes the row outright instead of marking it Deleted.
        ''' </summary>
        Public Sub RemoveMedicationsRow(ByVal row As MedicationsRow)
            Me.Rows.Remove(row)
        End Sub

        Public ReadOnly Property MedicationColumn() As DataColumn
            Get
                Return Me.columnMedication
            End Get
        End Property

        ''' <summary>
        ''' Re-reads the column named "Medication"; Nothing if it is absent.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMedication = MyBase.Columns("Medication")
        End Sub

        ''' <summary>
        ''' No caption is set, so the column's Caption is its name, "Medication".
        ''' </summary>
        Private Sub InitClass()
            Me.columnMedication = New DataColumn("Medication", GetType(System.String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnMedication)
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Untyped RowChanged handlers run before MedicationsRowChanged handlers.
            MyBase.OnRowChanged(e)
            RaiseEvent MedicationsRowChanged(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MedicationsRowChanging(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MedicationsRowDeleted(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MedicationsRowDeleting(Me, New MedicationsRowChangeEvent(CType(e.Row, MedicationsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' A row with one typed property over the Medication column.
    ''' </summary>
    Public Class MedicationsRow
        Inherits DataRow
        Private tableMedications As MedicationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMedications = CType(Me.Table, MedicationsDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull medication throws StrongTypingException; check IsMedicationNull first.
        ''' </summary>
        Public Property Medication() As String
            Get
                Try
                    Return CType(Me(Me.tableMedications.MedicationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value Medication because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMedications.MedicationColumn) = value
            End Set
        End Property

        Public Function IsMedicationNull() As Boolean
            Return Me.IsNull(Me.tableMedications.MedicationColumn)
        End Function

        ''' <summary>
        ''' After this call IsMedicationNull returns True and the getter throws.
        ''' </summary>
        Public Sub SetMedicationNull()
            Me(Me.tableMedications.MedicationColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the Medications events: the typed row and the action, both read-only.
    ''' </summary>
    Public Class MedicationsRowChangeEvent
        Inherits EventArgs
        Private eventRow As MedicationsRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MedicationsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MedicationsRow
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
