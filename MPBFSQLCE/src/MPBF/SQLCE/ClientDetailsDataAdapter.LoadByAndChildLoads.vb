' Fills the typed ClientDetailsSet from the database. Each LoadBy method puts the Client table and
' the eight tables whose rows carry a ClientGUID into bulk-load mode. It then lets a ScanBy method
' pick client records by one column within a startRow/maxRows window, and calls LoadDataClient.
' The per-client collections share one pattern: a CreateNewRow method makes an empty row keyed to
' rowClient's ClientGUID, and a scan start/next/end cycle runs while a RcdFound field is nonzero,
' handing each match to a LoadRow method. Three query helpers return the earliest appointment
' date, the latest one and the count of non-cancelled appointments for a client GUID. Shared
' fields (rowClient, the per-table row fields, X38Appoint, Gx_cnt) carry state between these
' calls, so rowClient must hold the parent before any child loader runs.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports vellaLix.MPBF.Interfaces
Imports vellaLix.MPBF.SQLCE
Imports vellaLix.MPBF.Exceptions

Namespace MPBF.SQLCE
Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter, IClientDetailsDataAdapter

#Region "Declarations"

#End Region

#Region "LoadByx"
    ''' <summary>
    ''' Loads the clients chosen by ScanByClientCreatedBy for the startRow/maxRows window.
    ''' BeginLoadData on each of the nine tables suspends change notifications, index upkeep and
    ''' constraint checks while rows are added, so parent and child rows need not arrive in key
    ''' order. EndLoadData, called in the same table order, turns these back on and rechecks the
    ''' loaded rows. A row breaking a key or constraint would surface there as an exception.
    ''' </summary>
    Private Sub LoadByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The caller's setting is captured before any table changes mode, so it can be put back at
        ' the end.
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ' Client enters load mode last, after every table that stores ClientGUID rows, and the
        ' same order is kept when load mode is ended below.
        ClientDetailsSet.Client.BeginLoadData()
        ' The scan runs before LoadDataClient and both get the same startRow and maxRows. All nine
        ' tables are already in load mode here, so every row added during these two calls is
        ' covered.
        ScanByClientCreatedBy(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ' Written back after all EndLoadData calls, so EnforceConstraints on return equals its
        ' value at entry, whatever the intervening calls set it to.
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy; only the selecting scan differs, here
    ''' ScanByClientEntryTypeID.
    ''' </summary>
    Private Sub LoadByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByClientEntryTypeID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByClientTitleGUID.
    ''' </summary>
    Private Sub LoadByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByClientTitleGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByOccupationGUID.
    ''' </summary>
    Private Sub LoadByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByOccupationGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByPreferredPaymentTypeGUID.
    ''' </summary>
    Private Sub LoadByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByPreferredPaymentTypeGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByHealthFundGUID.
    ''' </summary>
    Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByHealthFundGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByEthnicityGUID.
    ''' </summary>
    Private Sub LoadByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByEthnicityGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by ScanByLastName.
    ''' </summary>
    Private Sub LoadByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByLastName(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByFirstName.
    ''' </summary>
    Private Sub LoadByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByFirstName(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByThirdPartyBillableGUID.
    ''' </summary>
    Private Sub LoadByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByThirdPartyBillableGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByBenefitTypeGUID.
    ''' </summary>
    Private Sub LoadByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByBenefitTypeGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

    ''' <summary>
    ''' Same load sequence as LoadByClientCreatedBy, with client records selected by
    ''' ScanByMaritalStatusGUID.
    ''' </summary>
    Private Sub LoadByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceState As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByMaritalStatusGUID(startRow, maxRows)
        LoadDataClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforceState
    End Sub

#End Region

    ''' <summary>
    ''' Prepares the next medication row for the current client. NewClientMedicationsRow gives a row
    ''' with the table's schema that is not yet in the table. Copying ClientGUID from rowClient ties
    ''' it to the parent, so rowClient must already be set.
    ''' </summary>
    Private Sub CreateNewRowClientmedications()
        rowClientMedications = ClientDetailsSet.ClientMedications.NewClientMedicationsRow()
        rowClientMedications.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Loads all medication records of the client in rowClient. The empty row is created before the
    ''' scan starts, so a row is ready if the first scan step finds a record.
    ''' </summary>
    Private Sub LoadChildClientmedications()
        CreateNewRowClientmedications()
        ScanStartClientmedications()
        LoadDataClientmedications()
    End Sub

    ''' <summary>
    ''' Loops while RcdFound23 is nonzero; the scan methods set that field. With two matches, the
    ''' row is created once before the loop. LoadRow runs for match one, a second row is made, and
    ''' ScanNext finds match two. LoadRow runs again, a third row is made, and ScanNext sets the
    ''' flag to zero. That is three rows created and two loaded; the last row is not loaded by this
    ''' loop. With no matches the body never runs, but ScanEndClientmedications is still called.
    ''' </summary>
    Private Sub LoadDataClientmedications()
        While RcdFound23 <> 0
            LoadRowClientmedications()
            CreateNewRowClientmedications()
            ScanNextClientmedications()
        End While
        ScanEndClientmedications()
    End Sub

    ''' <summary>
    ''' Prepares the next Contacts row, keyed to the current parent through rowClient's ClientGUID.
    ''' </summary>
    Private Sub CreateNewRowContacts()
        rowContacts = ClientDetailsSet.Contacts.NewContactsRow()
        rowContacts.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Start-then-drain cycle for Contacts, in the same order as the medications loader.
    ''' </summary>
    Private Sub LoadChildContacts()
        CreateNewRowContacts()
        ScanStartContacts()
        LoadDataContacts()
    End Sub

    ''' <summary>
    ''' Same loop as LoadDataClientmedications, driven by RcdFound26; ScanEndContacts runs even when
    ''' nothing matched.
    ''' </summary>
    Private Sub LoadDataContacts()
        While RcdFound26 <> 0
            LoadRowContacts()
            CreateNewRowContacts()
            ScanNextContacts()
        End While
        ScanEndContacts()
    End Sub

    ''' <summary>
    ''' Prepares the next Address row for the current client; it holds only the parent ClientGUID
    ''' until LoadRowAddress fills it.
    ''' </summary>
    Private Sub CreateNewRowAddress()
        rowAddress = ClientDetailsSet.Address.NewAddressRow()
        rowAddress.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Address counterpart of the child-load cycle; rowClient must already hold the parent.
    ''' </summary>
    Private Sub LoadChildAddress()
        CreateNewRowAddress()
        ScanStartAddress()
        LoadDataAddress()
    End Sub

    ''' <summary>
    ''' Same loop shape as the other child loaders, keyed on RcdFound3. Each loaded row is followed
    ''' by a fresh row before the scan advances.
    ''' </summary>
    Private Sub LoadDataAddress()
        While RcdFound3 <> 0
            LoadRowAddress()
            CreateNewRowAddress()
            ScanNextAddress()
        End While
        ScanEndAddress()
    End Sub

    ''' <summary>
    ''' Prepares the next Phone row, copying ClientGUID from the current client row.
    ''' </summary>
    Private Sub CreateNewRowPhone()
        rowPhone = ClientDetailsSet.Phone.NewPhoneRow()
        rowPhone.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Phone counterpart of the child-load cycle: create, start scan, drain.
    ''' </summary>
    Private Sub LoadChildPhone()
        CreateNewRowPhone()
        ScanStartPhone()
        LoadDataPhone()
    End Sub

    ''' <summary>
    ''' Loops on RcdFound54, calling ScanEndPhone after the last record or immediately when none
    ''' matched.
    ''' </summary>
    Private Sub LoadDataPhone()
        While RcdFound54 <> 0
            LoadRowPhone()
            CreateNewRowPhone()
            ScanNextPhone()
        End While
        ScanEndPhone()
    End Sub

    ''' <summary>
    ''' Prepares the next Email row, keyed to the current client through ClientGUID.
    ''' </summary>
    Private Sub CreateNewRowEmail()
        rowEmail = ClientDetailsSet.Email.NewEmailRow()
        rowEmail.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Email counterpart of the child-load cycle.
    ''' </summary>
    Private Sub LoadChildEmail()
        CreateNewRowEmail()
        ScanStartEmail()
        LoadDataEmail()
    End Sub

    ''' <summary>
    ''' Loops on RcdFound32, with the same load-create-advance order as the other child loaders.
    ''' </summary>
    Private Sub LoadDataEmail()
        While RcdFound32 <> 0
            LoadRowEmail()
            CreateNewRowEmail()
            ScanNextEmail()
        End While
        ScanEndEmail()
    End Sub

    ''' <summary>
    ''' Prepares the next Referral row, copying the parent ClientGUID from rowClient.
    ''' </summary>
    Private Sub CreateNewRowReferral()
        rowReferral = ClientDetailsSet.Referral.NewReferralRow()
        rowReferral.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Referral counterpart of the child-load cycle.
    ''' </summary>
    Private Sub LoadChildReferral()
        CreateNewRowReferral()
        ScanStartReferral()
        LoadDataReferral()
    End Sub

    ''' <summary>
    ''' Loops on RcdFound60 and ends the scan with ScanEndReferral in every case.
    ''' </summary>
    Private Sub LoadDataReferral()
        While RcdFound60 <> 0
            LoadRowReferral()
            CreateNewRowReferral()
            ScanNextReferral()
        End While
        ScanEndReferral()
    End Sub

    ''' <summary>
    ''' Prepares the next supplements row, keyed to the current client.
    ''' </summary>
    Private Sub CreateNewRowClientsupplements()
        rowClientSupplements = ClientDetailsSet.ClientSupplements.NewClientSupplementsRow()
        rowClientSupplements.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Supplements counterpart of the child-load cycle.
    ''' </summary>
    Private Sub LoadChildClientsupplements()
        CreateNewRowClientsupplements()
        ScanStartClientsupplements()
        LoadDataClientsupplements()
    End Sub

    ''' <summary>
    ''' Loops on RcdFound24; its order matches LoadDataClientmedications.
    ''' </summary>
    Private Sub LoadDataClientsupplements()
        While RcdFound24 <> 0
            LoadRowClientsupplements()
            CreateNewRowClientsupplements()
            ScanNextClientsupplements()
        End While
        ScanEndClientsupplements()
    End Sub

    ''' <summary>
    ''' Prepares the next medical-condition row, keyed to the current client.
    ''' </summary>
    Private Sub CreateNewRowClientmedicalconditions()
        rowClientMedicalConditions = ClientDetailsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
        rowClientMedicalConditions.ClientGUID = rowClient.ClientGUID
    End Sub

    ''' <summary>
    ''' Medical-conditions counterpart of the child-load cycle.
    ''' </summary>
    Private Sub LoadChildClientmedicalconditions()
        CreateNewRowClientmedicalconditions()
        ScanStartClientmedicalconditions()
        LoadDataClientmedicalconditions()
    End Sub

    ''' <summary>
    ''' Loops on RcdFound22 and calls ScanEndClientmedicalconditions once the scan reports no more
    ''' records.
    ''' </summary>
    Private Sub LoadDataClientmedicalconditions()
        While RcdFound22 <> 0
            LoadRowClientmedicalconditions()
            CreateNewRowClientmedicalconditions()
            ScanNextClientmedicalconditions()
        End While
        ScanEndClientmedicalconditions()
    End Sub

    ''' <summary>
    ''' Adds the row held in rowClient to the Client table. While the table is in load mode,
    ''' unique-key checking waits until EndLoadData.
    ''' </summary>
    Private Sub AddRowClient()
        ClientDetailsSet.Client.AddClientRow(rowClient)
    End Sub

#Region "EndxSelectxRow"

#Region "Function/SQL Commands"
    ''' <summary>
    ''' Returns the earliest AppointmentDate for the client. MIN over no rows yields NULL, so a
    ''' client without appointments gets the default DateTime value (DateTime.MinValue), not an
    ''' exception.
    ''' </summary>
    Private Function GetFirstAppointmentDate0(ByVal clientGUID As System.Guid) As DateTime

        ' X38Appoint is shared with GetLastAppointmentDate0, so it is reset first. This keeps a
        ' value left by an earlier call from being returned if no row is read.
        X38Appoint = Nothing

        ' The single ? is a positional placeholder, filled by the parameter at index 0 below.
        Dim cmd As ReadWriteCommand = connDefault.GetNewCommand("SELECT MIN([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = ? ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one; only its value is set each call.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmd.SetParameterGuid(0, clientGUID)
        Dim reader As System.Data.IDataReader
        reader = cmd.FetchData()
        ' An aggregate query returns one row even when nothing matches, but the check keeps the
        ' reader from being read when no row is present.
        If cmd.HasMoreRows Then
            If reader.IsDBNull(0) Then X38Appoint = Nothing Else X38Appoint = reader.GetDateTime(0)
        End If
        ' The reader is closed before returning so the command's connection can run the next
        ' query.
        reader.Close()
        Return X38Appoint
    End Function
    ''' <summary>
    ''' Mirror of GetFirstAppointmentDate0 using MAX. With appointment dates D1 &lt; D2 &lt; D3 it
    ''' returns D3; with none it returns the default DateTime.
    ''' </summary>
    Private Function GetLastAppointmentDate0(ByVal clientGUID As System.Guid) As DateTime

        ' Reset for the same reason as in GetFirstAppointmentDate0, since both use X38Appoint.
        X38Appoint = Nothing

        Dim cmd As ReadWriteCommand = connDefault.GetNewCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = ? ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmd.SetParameterGuid(0, clientGUID)
        Dim reader As System.Data.IDataReader
        reader = cmd.FetchData()
        If cmd.HasMoreRows Then
            If reader.IsDBNull(0) Then X38Appoint = Nothing Else X38Appoint = reader.GetDateTime(0)
        End If
        reader.Close()
        Return X38Appoint
    End Function
    ''' <summary>
    ''' Counts the client's appointments whose AppointmentCancelled equals 0. With three
    ''' appointments, one marked cancelled with 1, the result is 2. Rows where that column is NULL
    ''' fail the = 0 test and are not counted.
    ''' </summary>
    Private Function GetAppointmentsAttended0(ByVal clientGUID As System.Guid) As Integer

        Gx_cnt = 0

        ' COUNT(*) gives a non-null row even for a client with no appointments, so the result is
        ' then 0 and not NULL.
        Dim cmd As ReadWriteCommand = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE ( [ClientGUID] = ?) and ( [AppointmentCancelled] = 0) ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmd.SetParameterGuid(0, clientGUID)
        Dim reader As System.Data.IDataReader
        reader = cmd.FetchData()
        If cmd.HasMoreRows Then
            ' Stored in the shared Gx_cnt field as well as returned, so Gx_cnt holds the latest
            ' count after the call.
            If reader.IsDBNull(0) Then Gx_cnt = 0 Else Gx_cnt = reader.GetInt32(0)
        End If
        reader.Close()
        Return Gx_cnt
    End Function

#End Region
#End Region

#Region "EventMethods"
    ''' <summary>
    ''' Raises ClientMedicalConditionsUpdated with this adapter as sender; with no handlers
    ''' attached, RaiseEvent does nothing.
    ''' </summary>
    Private Sub OnClientMedicalConditionsUpdated(ByVal e As ClientMedicalConditionsEventArgs)
        RaiseEvent ClientMedicalConditionsUpdated(Me, e)
    End Sub

#End Region

End Class
End Namespace
