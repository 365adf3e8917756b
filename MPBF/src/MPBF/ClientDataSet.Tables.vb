' The members of ClientDataSet that none of its pieces declares: the set's tables, the tables'
' columns, constructors and typed access, written after the columns the pieces and the adapters name.
Namespace MPBF
Partial Public Class ClientDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The Client property returns this cached field, so it is refreshed through InitVars after
    ''' cloning or after a table is removed.
    ''' </summary>
    Private tableClient As ClientDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Client() As ClientDataTable
        Get
            Return Me.tableClient
        End Get
    End Property

    ''' <summary>
    ''' BeginInit/EndInit surround the schema build in InitClass. The collection handlers are
    ''' attached afterwards and act only on removals, which reset the cached field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone yields a ClientDataSet with a copied Client table, but the copy's cached
        ' field is not yet bound to it. InitVars looks the copied table up by name and re-binds
        ' its column fields too.
        Dim cln As ClientDataSet = CType(MyBase.Clone, ClientDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup uses the name "Client", which ClientDataTable gives itself in its
        ' constructor. If that table has been removed, the field and the Client property become
        ' Nothing and no column fields are refreshed.
        Me.tableClient = CType(MyBase.Tables("Client"), ClientDataTable)
        If (Not (Me.tableClient) Is Nothing) Then
            Me.tableClient.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Adding a table leaves the cached reference valid, so only removals trigger a refresh.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "ClientDataSet"
        Me.Namespace = "http://www.tempuri.org/Client"
        ' The table is created with its columns before it is added, so the set's schema is
        ' complete once InitClass returns.
        Me.tableClient = New ClientDataTable()
        MyBase.Tables.Add(Me.tableClient)
    End Sub

    Partial Public Class ClientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        Public Sub New()
            MyBase.New()
            ' The table is named "Client" before InitClass runs, and the set's InitVars depends on
            ' that name. InitClass runs between BeginInit and EndInit.
            Me.TableName = "Client"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Mirrors Rows.Count, including rows whose state is Deleted. Browsable(False)
                ' hides it from property grids.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientRow
            Get
                ' Indexes Rows by position, so with three rows Item(2) is the last and Item(3)
                ' raises the collection's out-of-range error. The cast holds because
                ' NewRowFromBuilder builds only ClientRow objects.
                Return CType(Me.Rows(index), ClientRow)
            End Get
        End Property

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Lets For Each walk the table's rows directly. The items come back as Object and need
            ' a cast to ClientRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the columns but not the cached column fields, so InitVars
            ' re-binds them on the copy before it is returned.
            Dim cln As ClientDataTable = CType(MyBase.Clone, ClientDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base Clone and Copy call CreateInstance for the new table. Returning
            ' ClientDataTable here is what makes the cast in Clone succeed instead of failing on a
            ' plain DataTable.
            Return New ClientDataTable()
        End Function

        Public ReadOnly Property ClientGUIDColumn() As Global.System.Data.DataColumn
            Get
                ' Each column property returns the field cached for that column rather than
                ' searching Columns by name. A field is Nothing until InitClass or InitVars has
                ' bound it, so code reading a column through these properties must run after
                ' construction or cloning.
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

        Public ReadOnly Property HealthFundGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthFundGUID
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

        Public ReadOnly Property MedicareExpiryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareExpiry
            End Get
        End Property

        Public ReadOnly Property SMS_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMS_Reminder
            End Get
        End Property

        Public ReadOnly Property Email_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmail_Reminder
            End Get
        End Property

        Public ReadOnly Property Phone_ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhone_Reminder
            End Get
        End Property

        Public ReadOnly Property ClientTitleGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientTitleGUID
            End Get
        End Property

        Public ReadOnly Property PreferredPaymentTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreferredPaymentTypeGUID
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientLastUpdated
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientLastUpdatedBy
            End Get
        End Property

        Public ReadOnly Property ClientCreatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCreated
            End Get
        End Property

        Public ReadOnly Property ClientCreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCreatedBy
            End Get
        End Property

        Public ReadOnly Property DeceasedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeceased
            End Get
        End Property

        Public ReadOnly Property PrivacyFormSignedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrivacyFormSigned
            End Get
        End Property

        Public ReadOnly Property BenefitTypeGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBenefitTypeGUID
            End Get
        End Property

        Public ReadOnly Property ClientPractitionerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientPractitionerID
            End Get
        End Property

        Public ReadOnly Property OccupationDetailsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOccupationDetails
            End Get
        End Property

        Public ReadOnly Property AppointmentQtyOnLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentQtyOnLoad
            End Get
        End Property

        Public ReadOnly Property GenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property

        Public ReadOnly Property MailingListColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMailingList
            End Get
        End Property

        Public ReadOnly Property ClientEntryTypeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientEntryTypeID
            End Get
        End Property

        Public ReadOnly Property ThirdPartyBillableGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThirdPartyBillableGUID
            End Get
        End Property

        Public ReadOnly Property EthnicityGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEthnicityGUID
            End Get
        End Property

        Public ReadOnly Property FirstAppointmentDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirstAppointmentDate
            End Get
        End Property

        Public ReadOnly Property LastAppointmentDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastAppointmentDate
            End Get
        End Property

        Public ReadOnly Property AppointmentQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentQty
            End Get
        End Property

        Public ReadOnly Property AppointmentsAttendedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentsAttended
            End Get
        End Property

        Public ReadOnly Property MaritalStatusGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaritalStatusGUID
            End Get
        End Property

        Public ReadOnly Property AppointmentsCancelledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppointmentsCancelled
            End Get
        End Property

        Public ReadOnly Property ClientCustomText1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomText1
            End Get
        End Property

        Public ReadOnly Property ClientCustomText2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomText2
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck1
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck2
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck3
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck4
            End Get
        End Property

        Public ReadOnly Property ClientCustomCheck5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomCheck5
            End Get
        End Property

        Public ReadOnly Property ClientCustomDate1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomDate1
            End Get
        End Property

        Public ReadOnly Property ClientCustomDate2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientCustomDate2
            End Get
        End Property

        Public ReadOnly Property MedicareReferenceNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareReferenceNumber
            End Get
        End Property

        Public ReadOnly Property MedicareDetailsLastVerifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMedicareDetailsLastVerifiedDate
            End Get
        End Property

        Public ReadOnly Property FriendlyClientIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFriendlyClientID
            End Get
        End Property

        Public ReadOnly Property PreferredNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreferredName
            End Get
        End Property

        Public ReadOnly Property RedFlagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRedFlag
            End Get
        End Property

        Public ReadOnly Property RedFlagNoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRedFlagNote
            End Get
        End Property

        Public Sub AddClientRow(ByVal row As ClientRow)
            ' Adding a row raises the table's row-change events and enforces its constraints. The
            ' Rows collection rejects a row that belongs to another table or is already in this
            ' one.
            Me.Rows.Add(row)
        End Sub

        Public Function NewClientRow() As ClientRow
            ' Returns a detached row with the table's schema, typed through NewRowFromBuilder. It
            ' is not part of the table until AddClientRow is called.
            Return CType(Me.NewRow(), ClientRow)
        End Function

        Public Sub RemoveClientRow(ByVal row As ClientRow)
            ' Rows.Remove drops the row at once rather than marking it Deleted as DataRow.Delete
            ' does, so the table keeps no pending delete for that row.
            Me.Rows.Remove(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow builds rows through this hook. Returning ClientRow here makes every
            ' cast to ClientRow in this class hold.
            Return New ClientRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base which row type to use when it creates typed row arrays, such as the
            ' results of Select.
            Return GetType(ClientRow)
        End Function
    End Class

    Partial Public Class ClientRow
        Inherits Global.System.Data.DataRow
    End Class

End Class
End Namespace
