''' <summary>
''' Loads the records that still reference one maintenance record and hands them to a view. The
''' constructor stores the view and runs Init at once. Init first fills the view's client list.
''' Then, by the view's TableToProcess, it either fills a typed dataset through a data adapter
''' filtered on the view's RecordID and passes it to LoadDataTable, or builds a SQL string in
''' _strSQL and runs it through FillList. Both paths end by setting the view's RelatedRecords to a
''' table, or to Nothing when no rows were found.
''' </summary>
Public Class RelatedRecordsPresenter

    ''' <summary>
    ''' Table built by FillList from the reader's schema and rows; it is Nothing after a query that
    ''' returned no rows.
    ''' </summary>
    Private _dt As DataTable
    ''' <summary>
    ''' Query text set by Init for the cases that use FillList instead of a data adapter; FillList
    ''' runs whatever is stored here.
    ''' </summary>
    Private _strSQL As String

    ''' <summary>
    ''' Supplies the table to process, the record IDs and the PaymentType switch, and receives the
    ''' client list and the related records.
    ''' </summary>
    Private _view As IRelatedRecords


#Region "Constructors"

    ''' <summary>
    ''' Init runs inside the constructor, so the view's TableToProcess, RecordID or IntRecordID, and
    ''' SecondTableToCheck must already be set when the presenter is created; all queries run before
    ''' New returns.
    ''' </summary>
    Public Sub New(ByVal view As IRelatedRecords)
        _view = view
        Init()
    End Sub

#End Region


#Region "Methods"
    Private Sub Init()
        ' Set to True so that the Case blnIsTest branch in the PaymentType case matches when
        ' SecondTableToCheck is True.
        Dim blnIsTest As Boolean = True

        ' The client list is filled before the related-records lookup and apart from it, so the
        ' view gets it even when the table falls into Case Else.
        FillClientList()
        Dim ds As DataSet

        ' Adapter cases make a fresh typed dataset, fill it with the rows whose key matches
        ' RecordID and pass it to LoadDataTable; SQL cases set _strSQL and call FillList.
        Select Case _view.TableToProcess
            Case ApplicationEnums.MaintenanceTables.Account
                'Check if this account is referenced by any items
                Dim ItemsDA As MPBF.IItemsDataAdapter = MPBF.DataAdapterFactory.GetItemsDataAdapter()
                ds = New MPBF.ItemsDataSet
                ItemsDA.FillByAccountGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.BenefitType
                'Check if this benefit type is referenced by any contacts
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                ds = New MPBF.ClientDataSet
                ClientDA.FillByBenefitTypeGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.CancellationReason
                'Check if this cancellation reason is referenced by any appointments
                Dim AptDA As MPBF.IAppointmentsDataAdapter = MPBF.DataReaderFactory.GetAppointmentsDataAdapter()
                ds = New MPBF.AppointmentsDataSet
                AptDA.FillByCancellationReasonGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Ethnicity
                'Check if this ethnicity is referenced by any contacts
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                ds = New MPBF.ClientDataSet
                ClientDA.FillByEthnicityGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.HealthFund
                'Check if this health fund is referenced by any contacts
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                ds = New MPBF.ClientDataSet
                ClientDA.FillByHealthFundGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Item
                'Check if this item is referenced by any invoice items
                Dim InvoicesItemsDA As MPBF.IInvoicesItemsDataAdapter = MPBF.DataAdapterFactory.GetInvoicesItemsDataAdapter()
                ds = New MPBF.InvoicesItemsDataSet
                InvoicesItemsDA.FillByItemGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.MaritalStatus
                'Check if this marital status is referenced by any contacts
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                ds = New MPBF.ClientDataSet
                ClientDA.FillByMaritalStatusGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.MedicalCondition
                Dim ClientMCDA As MPBF.IClientMedicalConditionsDataAdapter = MPBF.DataAdapterFactory.GetClientMedicalConditionsDataAdapter()
                ds = New MPBF.ClientMedicalConditionsDataSet
                ClientMCDA.FillByMedicalConditionGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Medication
                Dim ClientMDA As MPBF.IClientMedicationsDataAdapter = MPBF.DataAdapterFactory.GetClientMedicationsDataAdapter()
                ds = New MPBF.ClientMedicationsDataSet
                ClientMDA.FillByMedicationGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.MeetingType
                'Check if this meeting type is referenced by any appointments
                Dim AptDA As MPBF.IAppointmentsDataAdapter = MPBF.DataReaderFactory.GetAppointmentsDataAdapter()
                ds = New MPBF.AppointmentsDataSet
                AptDA.FillByClientGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Occupation
                'Check if this occupation is referenced by any contacts
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                ds = New MPBF.ClientDataSet
                ClientDA.FillByOccupationGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.PaymentType
                'Check if this paymentType is referenced by any contacts
                Select Case _view.SecondTableToCheck
                    Case False
                        'GL Payments
                        Dim GLDA As MPBF.IGeneralLedgerDataAdapter = MPBF.DataAdapterFactory.GetGeneralLedgerDataAdapter()
                        ds = New MPBF.GeneralLedgerDataSet
                        GLDA.FillByGLPaymentTypeGUID(ds, _view.RecordID)
                        LoadDataTable(ds)
                    Case blnIsTest
                        'Contacts default payments
                        Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                        ds = New MPBF.ClientDataSet
                        ClientDA.FillByPreferredPaymentTypeGUID(ds, _view.RecordID)
                        LoadDataTable(ds)
                End Select

            Case ApplicationEnums.MaintenanceTables.PhoneType
                'Check if this phone type is referenced by any phones
                Dim PhoneDA As MPBF.IPhoneDataAdapter = MPBF.DataAdapterFactory.GetPhoneDataAdapter()
                ds = New MPBF.PhoneDataSet
                PhoneDA.FillByPhoneTypeGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Postcode
                'Check if this postcode is referenced by any Address
                Dim AddressDA As MPBF.IAddressDataAdapter = MPBF.DataAdapterFactory.GetAddressDataAdapter()
                ds = New MPBF.AddressDataSet
                AddressDA.FillByPostcodeGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.ReferralSource
                'Check if this referral source is referenced by any referrers
                Dim ReferrerDA As MPBF.IReferrersDataAdapter = MPBF.DataAdapterFactory.GetReferrersDataAdapter()
                ds = New MPBF.ReferrersDataSet
                ReferrerDA.FillByReferralSourceGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.ReferralReason
                'Check if this referral reason is referenced by any referrals
                Dim ReferralDA As MPBF.IReferralDataAdapter = MPBF.DataAdapterFactory.GetReferralDataAdapter()
                ds = New MPBF.ReferralDataSet
                ReferralDA.FillByReferralReasonGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Referrer
                ' Joins the referrer to its referrals and their clients, and left-joins the reason
                ' so that referrals without one still appear. The aliases become the column names
                ' that FillList gives the table, and the GUID is written in quotes inside the
                ' WHERE clause.
                _strSQL = String.Format("SELECT Referrers.ReferrerGUID, Referrers.ReferrerFirstName + ' ' + Referrers.ReferrerLastName AS Referrer, Client.FirstName + ' ' + Client.LastName AS Client, " & _
                          "Referral.ReferralDate AS [Referral Date], Referral.ClientGUID, Referral.ReferralDetails AS Details, ReferralReason.ReferralReason AS [Referral Reason], " & _
                          "Referral.IsCurrentReferral AS [Current Referral], Referral.ReferralATAPSNo AS [ATAPS No.], Referral.EAPReferralQtyUsed AS [Referral Qty Used], " & _
                          "Referral.EAPReferralNumber AS [Referral No.], Referral.ReferralDurationNoOfVisits AS [No of Visits], Referral.ReferralDurationMonths AS Duration FROM   Referrers INNER JOIN " & _
                          " Referral ON Referrers.ReferrerGUID = Referral.ReferrerGUID INNER JOIN  Client ON Referral.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " & _
                          "ReferralReason ON Referral.ReferralReasonGUID = ReferralReason.ReferralReasonGUID WHERE (Referrers.ReferrerGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.Supplement
                'Check is this Supplement is referenced by any Client_Patient_Supplements
                Dim ClientSpDA As MPBF.IClientSupplementsDataAdapter = MPBF.DataAdapterFactory.GetClientSupplementsDataAdapter()
                ds = New MPBF.ClientSupplementsDataSet
                ClientSpDA.FillBySupplementGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.ThirdPartyBiller
                'Check if this third party biller is referenced by any General Ledger transactions
                Dim GLDA As MPBF.IGeneralLedgerDataAdapter = MPBF.DataAdapterFactory.GetGeneralLedgerDataAdapter()
                ds = New MPBF.GeneralLedgerDataSet
                GLDA.FillByClientGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.Title
                'Check if this contact title is referenced by any contacts
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                ds = New MPBF.ClientDataSet
                ClientDA.FillByClientTitleGUID(ds, _view.RecordID)
                LoadDataTable(ds)

            Case ApplicationEnums.MaintenanceTables.AlertType
                _strSQL = String.Format("SELECT * FROM AlertType WHERE (AlertTypeGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.AlertGroup
                _strSQL = String.Format("SELECT * FROM AlertGroup WHERE (AlertGroupGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.Resources
                ' Only two columns are selected, so the table shown for a resource holds just
                ' ClientGUID and ResourceDueDate.
                _strSQL = String.Format("SELECT ClientGUID, ResourceDueDate FROM ClientResources WHERE (ResourceGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.CustomList
                'The Only Check we need to do here is to make sure there is no CustomListItems
                _strSQL = String.Format("SELECT * FROM CustomListItem WHERE (CustomListGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.CustomListField
                'Check that there are no Custom List Items with this field
                _strSQL = String.Format("SELECT * FROM CustomListValue WHERE (CustomListFieldGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.CustomListItem
                'Check that there are no Custom List Values with this item
                _strSQL = String.Format("SELECT * FROM CustomListValue WHERE (CustomListItemGUID = '{0}')", _view.RecordID.ToString)
                FillList()

            Case ApplicationEnums.MaintenanceTables.StateRegion
                ' StateRegion is keyed by the integer IntRecordID rather than the GUID RecordID,
                ' so the value goes in without quotes; with IntRecordID 5 the clause reads StateID
                ' = 5.
                _strSQL = String.Format("SELECT * FROM Postcode WHERE (StateID = {0})", _view.IntRecordID)
                FillList()

            Case ApplicationEnums.MaintenanceTables.Task
                _strSQL = String.Format("SELECT * FROM Task WHERE (TaskTemplate = '{0}')", _view.RecordID.ToString)
                FillList()

            Case Else
                ' This branch runs no lookup and does not assign RelatedRecords; it only shows a
                ' message containing the table value.
                MsgBox(CType(_view.TableToProcess, String) & " - not configured")
        End Select
    End Sub

    Private Sub FillClientList()
        'Description: fills the dropdown of the client list
        Dim GLDA As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter()

        Dim ds As New MPBF.dpClientListDataSet
        ' A new client list dataset is filled and the whole dataset, not one table of it, is given
        ' to the view.
        GLDA.Fill(ds, 0, 0, True, True)
        _view.ClientList = ds
    End Sub

    Private Sub LoadDataTable(ByVal ds As DataSet)
        Try
            ' An empty first table is reported as Nothing, the same as a failure below, so the
            ' view gets a single signal for no related records.
            If ds.Tables(0).Rows.Count = 0 Then
                _view.RelatedRecords = Nothing
            Else
                _view.RelatedRecords = ds.Tables(0)
            End If
        Catch
            ' Any exception while reading the first table, such as a dataset with no tables, is
            ' swallowed here and also gives Nothing.
            _view.RelatedRecords = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs the query held in _strSQL, so _strSQL must be set first; each call repeats that query
    ''' and replaces RelatedRecords.
    ''' </summary>
    Public Sub FillList()
        Dim strFault As String = String.Empty

        Dim cmdRemote As IDbCommand
        Dim drObject As IDataReader = Nothing

        ' The command and its connection come from MPLicense.Config.getDBCommand; once the reader
        ' runs, the Finally block below closes both whether the read succeeds or throws.
        cmdRemote = MPLicense.Config.getDBCommand()
        With cmdRemote
            .CommandType = CommandType.Text
            .CommandText = _strSQL

            .Connection.Open()
            Try
            drObject = .ExecuteReader()

            Dim dr As DataRow
            ' Reset so that a query with no rows leaves _dt as Nothing instead of the table from
            ' an earlier call.
            _dt = Nothing
            Do While drObject.Read
                ' The table is built on the first row only, from the reader's schema table: one
                ' column for each schema row, named by ColumnName and typed by Type.GetType on the
                ' DataType name. A query with no rows therefore never creates it.
                If _dt Is Nothing Then
                    'Create the data table if it does not exist
                    _dt = New DataTable("dt1")
                    'Add columns to the datatable
                    Dim dtTemp As DataTable = drObject.GetSchemaTable
                    For Each drTemp As DataRow In dtTemp.Rows
                        _dt.Columns.Add(drTemp.Item("ColumnName").ToString, Type.GetType(drTemp.Item("DataType").ToString))
                    Next
                End If
                dr = _dt.NewRow
                ' The array is sized to the column count so that GetValues copies one value per
                ' column; for a query of 3 rows by 2 columns, each pass fills a 2-element array
                ' and the table ends with 3 rows.
                Dim objItems(_dt.Columns.Count - 1) As Object
                drObject.GetValues(objItems)
                dr.ItemArray = objItems
                _dt.Rows.Add(dr)
            Loop
            ' Nothing tells the view there are no related records, as LoadDataTable does for an
            ' empty dataset.
            If Not IsNothing(_dt) Then
                _view.RelatedRecords = _dt
            Else
                _view.RelatedRecords = Nothing
            End If
            Finally
            ' The reader is closed before the connection; it is still Nothing here only if
            ' ExecuteReader threw.
            If drObject IsNot Nothing Then drObject.Close()
            If .Connection.State <> ConnectionState.Closed Then
                .Connection.Close()
            End If
            End Try
        End With
    End Sub
#End Region

End Class
