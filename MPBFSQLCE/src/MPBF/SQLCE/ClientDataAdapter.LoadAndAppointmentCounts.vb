' Fills the typed Client table of ClientSet from a SQL Server Compact reader and answers
' per-client appointment questions with small aggregate queries. Each LoadBy routine, and
' LoadChildClient, opens a scan through its matching Scan routine and then hands paging to
' LoadDataClient, all inside a BeginLoadData/EndLoadData bracket. LoadDataClient skips the first
' startRow records. For each kept record, ScanLoadClient copies the reader's columns into the
' detached rowClient, which is passed to LoadRowClient before a fresh row is started. The load
' routines share rowClient, RcdFound11, Gx_mode and the ClientSelect16 reader, and the appointment
' helpers keep their results in the shared X38Appoint and Gx_cnt fields before returning them.
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Data.DataStoreUtil
Imports Deklarit.Utils.StringUtil

Namespace MPBF.SQLCE
Partial Public Class ClientDataAdapter
    Implements System.Data.IDataAdapter, IClientDataAdapter



    ''' <summary>
    ''' Copies the current ClientSelect16 record into rowClient and sets RcdFound11 to 1. When
    ''' cmClientSelect16 reports no more rows, rowClient and RcdFound11 are left untouched, so the
    ''' caller's earlier RcdFound11 value stands. Gx_mode is set to Select on every call, whichever
    ''' branch runs.
    ''' </summary>
    Private Sub ScanLoadClient()
        Gx_mode = StatementType.Select
        If cmClientSelect16.HasMoreRows Then
            RcdFound11 = 1
            ' Ordinals 0 to 45 are positions in the select list, so a column added to or moved in
            ' that query must be matched here. A shifted ordinal would put a value of the wrong
            ' type or meaning into the named column.
            rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 0)
            rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(ClientSelect16, 1)
            rowClient("MailingList") = dsDefault.Db.GetBoolean(ClientSelect16, 2)
            rowClient("Deceased") = dsDefault.Db.GetBoolean(ClientSelect16, 3)
            rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(ClientSelect16, 4)
            ' Only some text columns go through ObjectStringRightTrim before being stored. Notes,
            ' OccupationDetails, Gender, FriendlyClientID, PreferredName and RedFlagNote are
            ' stored exactly as GetString returns them.
            rowClient("FirstName") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 5))
            rowClient("LastName") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 6))
            rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(ClientSelect16, 7)
            rowClient("Notes") = dsDefault.Db.GetString(ClientSelect16, 8)
            rowClient("HealthFundMemberID") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 9))
            rowClient("MedicareNo") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 10))
            rowClient("MedicareExpiry") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 11))
            rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(ClientSelect16, 12)
            rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(ClientSelect16, 13)
            ' Phone_Reminder is read with GetBooleanNE while the other flags use GetBoolean, and
            ' several GUID columns likewise use GetGuidNE instead of GetGuid. Keep each column's
            ' reader variant when editing this list.
            rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(ClientSelect16, 14)
            rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(ClientSelect16, 15)
            rowClient("ClientCreated") = dsDefault.Db.GetDateTime(ClientSelect16, 16)
            rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(ClientSelect16, 17)
            rowClient("OccupationDetails") = dsDefault.Db.GetString(ClientSelect16, 18)
            rowClient("Gender") = dsDefault.Db.GetString(ClientSelect16, 19)
            rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(ClientSelect16, 20)
            rowClient("ClientCustomText1") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 21))
            rowClient("ClientCustomText2") = ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 22))
            rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(ClientSelect16, 23)
            rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(ClientSelect16, 24)
            rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(ClientSelect16, 25)
            rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(ClientSelect16, 26)
            rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(ClientSelect16, 27)
            rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(ClientSelect16, 28)
            rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(ClientSelect16, 29)
            rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(ClientSelect16, 30)
            rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(ClientSelect16, 31)
            rowClient("FriendlyClientID") = dsDefault.Db.GetString(ClientSelect16, 32)
            rowClient("PreferredName") = dsDefault.Db.GetString(ClientSelect16, 33)
            rowClient("RedFlag") = dsDefault.Db.GetBoolean(ClientSelect16, 34)
            rowClient("RedFlagNote") = dsDefault.Db.GetString(ClientSelect16, 35)
            rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(ClientSelect16, 36)
            rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 37)
            rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 38)
            rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 39)
            rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(ClientSelect16, 40)
            rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 41)
            rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(ClientSelect16, 42)
            rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(ClientSelect16, 43)
            rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(ClientSelect16, 44)
            rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(ClientSelect16, 45)

        End If

    End Sub

    ''' <summary>
    ''' Closes the reader the scan read from. LoadDataClient calls this on its normal path whether
    ''' or not anything matched.
    ''' </summary>
    Private Sub ScanEndClient()
        ClientSelect16.Close()
    End Sub

    ''' <summary>
    ''' Raises ClientUpdating for the row currently held in rowClient, tagged with the current
    ''' Gx_mode, so subscribers see which statement type the row is being confirmed under.
    ''' </summary>
    Private Sub AfterConfirmClient()
        OnClientUpdating(New ClientDataAdapter.ClientEventArgs(rowClient, Gx_mode))
    End Sub

    ''' <summary>
    ''' NewClientRow gives a row with the Client table's schema that is not yet in the table. In
    ''' this code, AddRowClient is the routine that adds it.
    ''' </summary>
    Private Sub CreateNewRowClient()
        rowClient = ClientSet.Client.NewClientRow
    End Sub

    ''' <summary>
    ''' Loads one page of Client rows through ScanStartClient. A fresh rowClient is created first so
    ''' ScanLoadClient has a detached row to fill.
    ''' </summary>
    Private Sub LoadChildClient(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowClient()

        ' The dataset's EnforceConstraints is captured here and written back after EndLoadData, so
        ' the load leaves that setting as it found it.
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ' BeginLoadData suspends notifications, index maintenance and constraint checks on the
        ' Client table while many rows go in. EndLoadData turns them back on and checks
        ' constraints at that point, which is where a violating loaded row would raise.
        ClientSet.Client.BeginLoadData()

        ' LoadDataClient tests RcdFound11 at once, so the scan is started before it.
        ScanStartClient(startRow, maxRows)
        LoadDataClient(startRow, maxRows)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    ''' <summary>
    ''' Applies paging by dropping startRow records and then loading at most maxRows. For example,
    ''' startRow 2 and maxRows 3 over 10 matching records skips records 1 and 2, loads records 3 to
    ''' 5 and stops with LcurrentRows = 3. Over only 4 records, it loads records 3 and 4 and ends
    ''' because RcdFound11 becomes 0 rather than by the count.
    ''' </summary>
    Private Sub LoadDataClient(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' startRow is passed by value, so counting it down here does not change the caller's
        ' variable. A startRow of zero or less skips nothing.
        While RcdFound11 <> 0 AndAlso startRow > 0
            SkipNextClient()

            startRow -= 1
        End While

        ' LcurrentRows counts rows handed to LoadRowClient and is compared with maxRows by
        ' inequality only. So maxRows 0 loads nothing, and a negative maxRows never matches and
        ' loads every remaining record.
        Dim LcurrentRows As Integer = 0
        If RcdFound11 <> 0 Then
            ' The first kept record is read into rowClient before the loop. Each pass then loads
            ' the filled row, creates a new one and advances the scan, so the row given to
            ' LoadRowClient is never reused for the following record.
            ScanLoadClient()
            While RcdFound11 <> 0 AndAlso LcurrentRows <> maxRows
                LcurrentRows += 1
                LoadRowClient()
                CreateNewRowClient()
                ScanNextClient()
            End While
        End If
        ' When at least one row was loaded, RcdFound11 is set back to 1 after the scan has run
        ' out, so it reports that the page found data rather than the scan's exhausted state. With
        ' nothing loaded, it keeps whatever value the scan left.
        If LcurrentRows > 0 Then
            RcdFound11 = 1
        End If
        ScanEndClient()
    End Sub

    ''' <summary>
    ''' Each LoadBy routine follows this same pattern with a different Scan routine: save
    ''' EnforceConstraints, suspend the table's load checks, open the filtered scan, page with
    ''' LoadDataClient, then resume the checks and restore the setting.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByClientGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByClientLastUpdatedBy(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByClientCreatedBy(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByClientCreatedBy(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByClientEntryTypeID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByClientTitleGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByClientTitleGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByOccupationGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByOccupationGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByPreferredPaymentTypeGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByHealthFundGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByEthnicityGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByEthnicityGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByLastName(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByLastName(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByFirstName(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByFirstName(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByThirdPartyBillableGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByBenefitTypeGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    Private Sub LoadByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRow As Integer)
        Dim EnforceConstraints As Boolean = ClientSet.EnforceConstraints
        ClientSet.Client.BeginLoadData()

        ScanByMaritalStatusGUID(startRow, maxRow)
        LoadDataClient(startRow, maxRow)

        ClientSet.Client.EndLoadData()
        ClientSet.EnforceConstraints = EnforceConstraints
    End Sub

    ''' <summary>
    ''' Puts the detached rowClient into the Client table. ADO.NET rejects adding a row instance
    ''' that already belongs to the table, so each row is added once.
    ''' </summary>
    Private Sub AddRowClient()
        ClientSet.Client.AddClientRow(rowClient)
    End Sub

    ''' <summary>
    ''' Returns the earliest AppointmentDate for the client. It returns DateTime.MinValue when the
    ''' client has no appointments or every date is NULL, because MIN over no non-null values yields
    ''' a single NULL. The value also stays in the shared X38Appoint field, which
    ''' GetLastAppointmentDate0 overwrites.
    ''' </summary>
    Private Function GetFirstAppointmentDate0(ByVal clientGUID As System.Guid) As DateTime
        X38Appoint = DateTime.MinValue

        Dim r As IDataReader
        Dim cmGetFirstAppointmentDate0 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT MIN([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = ? ", False)
        ' The parameter is added only when the command has none, so exactly one UniqueIdentifier
        ' parameter sits at index 0 before SetParameterGuid(0, ...) fills it.
        If cmGetFirstAppointmentDate0.IDbCommand.Parameters.Count = 0 Then
            cmGetFirstAppointmentDate0.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGetFirstAppointmentDate0.SetParameterGuid(0, clientGUID)
        r = cmGetFirstAppointmentDate0.FetchData()

        ' An aggregate query returns one row even when no appointment matches, so it is the NULL
        ' test, not HasMoreRows, that turns an empty match into DateTime.MinValue.
        If cmGetFirstAppointmentDate0.HasMoreRows Then
            If r.IsDBNull(0) Then
                X38Appoint = DateTime.MinValue
            Else
                X38Appoint = r.GetDateTime(0)
            End If
        End If
        r.Close()

        Return X38Appoint

    End Function

    ''' <summary>
    ''' Same shape as GetFirstAppointmentDate0 but with MAX, so it gives the latest AppointmentDate.
    ''' A client with one appointment gets the same date from both, and a client with none gets
    ''' DateTime.MinValue from both, so this result alone cannot tell "no appointments" from a
    ''' stored MinValue date.
    ''' </summary>
    Private Function GetLastAppointmentDate0(ByVal clientGUID As System.Guid) As DateTime
        X38Appoint = DateTime.MinValue

        Dim r As IDataReader
        Dim cmGetLastAppointmentDate0 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = ? ", False)
        If cmGetLastAppointmentDate0.IDbCommand.Parameters.Count = 0 Then
            cmGetLastAppointmentDate0.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGetLastAppointmentDate0.SetParameterGuid(0, clientGUID)
        r = cmGetLastAppointmentDate0.FetchData()

        If cmGetLastAppointmentDate0.HasMoreRows Then
            If r.IsDBNull(0) Then
                X38Appoint = DateTime.MinValue
            Else
                X38Appoint = r.GetDateTime(0)
            End If
        End If
        r.Close()

        Return X38Appoint

    End Function

    ''' <summary>
    ''' Counts the client's appointments whose AppointmentCancelled equals 0 and keeps the result in
    ''' the shared Gx_cnt field. Rows with a NULL AppointmentCancelled match neither this query nor
    ''' the cancelled one, so attended plus cancelled can be less than the total. For example, five
    ''' appointments flagged 0, 0, 1, NULL, 1 give 2 attended and 2 cancelled.
    ''' </summary>
    Private Function GetAppointmentsAttended0(ByVal clientGUID As System.Guid) As Integer
        Gx_cnt = 0

        Dim r As IDataReader
        Dim cmGetAppointmentsAttended0 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE ( [ClientGUID] = ?) and ( [AppointmentCancelled] = 0) ", False)
        If cmGetAppointmentsAttended0.IDbCommand.Parameters.Count = 0 Then
            cmGetAppointmentsAttended0.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGetAppointmentsAttended0.SetParameterGuid(0, clientGUID)
        r = cmGetAppointmentsAttended0.FetchData()

        If cmGetAppointmentsAttended0.HasMoreRows Then
            ' COUNT(*) returns one row with a number, so with no matching appointments the value
            ' read is 0 rather than NULL.
            If r.IsDBNull(0) Then
                Gx_cnt = 0
            Else
                Gx_cnt = r.GetInt32(0)
            End If
        End If
        r.Close()

        Return Gx_cnt

    End Function

    ''' <summary>
    ''' Counts the client's appointments with AppointmentCancelled equal to 1. It shares Gx_cnt with
    ''' GetAppointmentsAttended0, so calling one after the other overwrites the field, and only each
    ''' call's returned value should be kept.
    ''' </summary>
    Private Function GetAppointmentsCancelled0(ByVal clientGUID As System.Guid) As Integer
        Gx_cnt = 0

        Dim r As IDataReader
        Dim cmGetAppointmentsCancelled0 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE ( [ClientGUID] = ?) and ( [AppointmentCancelled] = 1) ", False)
        If cmGetAppointmentsCancelled0.IDbCommand.Parameters.Count = 0 Then
            cmGetAppointmentsCancelled0.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGetAppointmentsCancelled0.SetParameterGuid(0, clientGUID)
        r = cmGetAppointmentsCancelled0.FetchData()

        If cmGetAppointmentsCancelled0.HasMoreRows Then
            If r.IsDBNull(0) Then
                Gx_cnt = 0
            Else
                Gx_cnt = r.GetInt32(0)
            End If
        End If
        r.Close()

        Return Gx_cnt

    End Function

    ''' <summary>
    ''' ClientUpdatedEvent is the backing field Visual Basic creates for the ClientUpdated event. It
    ''' is Nothing while no handler is attached, so the event is raised only when something listens.
    ''' </summary>
    Private Sub OnClientUpdated(ByVal e As ClientDataAdapter.ClientEventArgs)
        If Not ClientUpdatedEvent Is Nothing Then
            RaiseEvent ClientUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Same guard for ClientUpdating. Here e carries the row and statement mode chosen by the
    ''' caller, such as AfterConfirmClient.
    ''' </summary>
    Private Sub OnClientUpdating(ByVal e As ClientDataAdapter.ClientEventArgs)
        If Not ClientUpdatingEvent Is Nothing Then
            RaiseEvent ClientUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Disposes dsDefault, whose Db member every column read in ScanLoadClient goes through, so no
    ''' load should run after Cleanup.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

End Class
End Namespace
