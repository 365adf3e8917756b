' Loads client records and their eight child collections into ClientDetailsSet using SQL text
' built at run time. A scan method builds the client SELECT, which is either unfiltered or
' filtered on ClientLastUpdatedBy and optionally paged by startRow and maxRows, and fetches a
' reader into ClientSelect17. ScanLoadClient copies the reader's current row into rowClient, and
' LoadDataClient walks the reader and stores rows until maxRows is reached. If any client was
' found, the same where string and paging arguments drive each child scan in the order start, set
' parameters, fetch, load. The Load methods wrap a scan between BeginLoadData and EndLoadData on
' all nine tables and put back EnforceConstraints; rowClient, RcdFound11, scmdbuf and
' m_WhereString are state shared across these calls.
Imports vellaLix.MPBF
Imports Deklarit.Utils

Namespace MPBF.SQL
Partial Public Class ClientDetailsDataAdapter
    Implements IDataAdapter, IClientDetailsDataAdapter

    ''' <summary>
    ''' Reads clients whose ClientLastUpdatedBy equals the value already in rowClient, so the caller
    ''' must place the filter value there first. A negative maxRows means no limit. With maxRows of
    ''' zero or more, a startRow of 0 uses TOP and any other startRow uses a ROW_NUMBER window.
    ''' </summary>
    Private Sub ScanByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Kept in a field rather than a local because every child scan below receives the same
        ' filter text.
        Me.m_WhereString = " WHERE TM1.[ClientLastUpdatedBy] = @ClientLastUpdatedBy"
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' First page: maxRows = 10 gives "SELECT TOP 10 ...". The ORDER BY ClientGUID
                ' matches the ROW_NUMBER ordering in the other branch, so pages fetched either way
                ' line up. maxRows = 0 yields TOP 0 and so no rows.
                Me.scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & Me.m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & Me.m_WhereString & " ORDER BY TM1.[ClientGUID]"
            Else
                ' Later pages: ROW_NUMBER is 1-based, so startRow = 20 and maxRows = 10 give
                ' "BETWEEN 21 AND 30", which are the 21st to 30th clients by ClientGUID.
                Me.scmdbuf = " SELECT * FROM ( SELECT  " & Me.m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ""
            End If
        Else
            ' A negative maxRows takes every matching row, still ordered by ClientGUID.
            Me.scmdbuf = "SELECT " & Me.m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & Me.m_WhereString & " ORDER BY TM1.[ClientGUID] "
        End If
        Me.cmClientSelect17 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one. SetParameter then fills position 0.
        If (Me.cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", Data.DbType.Int32))
        End If
        Me.cmClientSelect17.SetParameter(0, Me.rowClient("ClientLastUpdatedBy"))
        Me.ClientSelect17 = Me.cmClientSelect17.FetchData()
        ' Reset so that RcdFound11 ends up 1 only when ScanLoadClient sees HasMoreRows true on the
        ' freshly fetched reader.
        Me.RcdFound11 = 0
        ' Primes rowClient and RcdFound11 from the first reader row. LoadDataClient enters its
        ' loop only when RcdFound11 is nonzero.
        Me.ScanLoadClient()
        Me.LoadDataClient(maxRows)
        ' Children are queried only when at least one client was stored. LoadDataClient has by
        ' then pointed rowClient at the last stored client, and that row's ClientLastUpdatedBy is
        ' bound to each child command.
        If Me.RcdFound11 > 0 Then
            Me.SubLvlScanStartClientmedications(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmClientMedicationsSelect2)
            Me.SubLvlFetchClientmedications()
            Me.SubLoadDataClientmedications()
            Me.SubLvlScanStartContacts(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmContactsSelect2)
            Me.SubLvlFetchContacts()
            Me.SubLoadDataContacts()
            Me.SubLvlScanStartAddress(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmAddressSelect2)
            Me.SubLvlFetchAddress()
            Me.SubLoadDataAddress()
            Me.SubLvlScanStartPhone(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmPhoneSelect2)
            Me.SubLvlFetchPhone()
            Me.SubLoadDataPhone()
            Me.SubLvlScanStartEmail(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmEmailSelect2)
            Me.SubLvlFetchEmail()
            Me.SubLoadDataEmail()
            Me.SubLvlScanStartReferral(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmReferralSelect2)
            Me.SubLvlFetchReferral()
            Me.SubLoadDataReferral()
            Me.SubLvlScanStartClientsupplements(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmClientSupplementsSelect2)
            Me.SubLvlFetchClientsupplements()
            Me.SubLoadDataClientsupplements()
            Me.SubLvlScanStartClientmedicalconditions(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientLastUpdatedByClient(Me.cmClientMedicalConditionsSelect2)
            Me.SubLvlFetchClientmedicalconditions()
            Me.SubLoadDataClientmedicalconditions()
        End If
    End Sub

    Private Sub SetParametersClientLastUpdatedByClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
        If (m_Command.IDbCommand.Parameters.Count = 0) Then
            m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", Data.DbType.Int32))
        End If
        m_Command.SetParameter(0, Me.rowClient("ClientLastUpdatedBy"))
    End Sub

    
    ''' <summary>
    ''' Loads every client, because the where string is empty and no parameter is bound. It builds
    ''' the same three SQL shapes as the filtered scan, and the paging examples there apply
    ''' unchanged.
    ''' </summary>
    Private Sub ScanStartClient(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Cleared so the client query and every child scan below run without a filter.
        Me.m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & Me.m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & Me.m_WhereString & " ORDER BY TM1.[ClientGUID]"
            Else
                Me.scmdbuf = " SELECT * FROM ( SELECT  " & Me.m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ""
            End If
        Else
            Me.scmdbuf = "SELECT " & Me.m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & Me.m_WhereString & " ORDER BY TM1.[ClientGUID] "
        End If
        Me.cmClientSelect17 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        Me.ClientSelect17 = Me.cmClientSelect17.FetchData()
        Me.RcdFound11 = 0
        Me.ScanLoadClient()
        Me.LoadDataClient(maxRows)
        ' Child loads follow the same start, parameter, fetch, load order as the filtered scan,
        ' but the parameter step binds nothing here.
        If Me.RcdFound11 > 0 Then
            Me.SubLvlScanStartClientmedications(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmClientMedicationsSelect2)
            Me.SubLvlFetchClientmedications()
            Me.SubLoadDataClientmedications()
            Me.SubLvlScanStartContacts(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmContactsSelect2)
            Me.SubLvlFetchContacts()
            Me.SubLoadDataContacts()
            Me.SubLvlScanStartAddress(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmAddressSelect2)
            Me.SubLvlFetchAddress()
            Me.SubLoadDataAddress()
            Me.SubLvlScanStartPhone(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmPhoneSelect2)
            Me.SubLvlFetchPhone()
            Me.SubLoadDataPhone()
            Me.SubLvlScanStartEmail(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmEmailSelect2)
            Me.SubLvlFetchEmail()
            Me.SubLoadDataEmail()
            Me.SubLvlScanStartReferral(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmReferralSelect2)
            Me.SubLvlFetchReferral()
            Me.SubLoadDataReferral()
            Me.SubLvlScanStartClientsupplements(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmClientSupplementsSelect2)
            Me.SubLvlFetchClientsupplements()
            Me.SubLoadDataClientsupplements()
            Me.SubLvlScanStartClientmedicalconditions(Me.m_WhereString, startRow, maxRows)
            Me.SetParametersClientClient(Me.cmClientMedicalConditionsSelect2)
            Me.SubLvlFetchClientmedicalconditions()
            Me.SubLoadDataClientmedicalconditions()
        End If
    End Sub

    ''' <summary>
    ''' Receives each child command during the unfiltered scan and sets no parameters, matching the
    ''' empty where string.
    ''' </summary>
    Private Sub SetParametersClientClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)


    End Sub

    
    ''' <summary>
    ''' Moves the reader forward and records in HasMoreRows whether a row is present. It then
    ''' reloads rowClient, so RcdFound11 drops to 0 once the reader is exhausted.
    ''' </summary>
    Private Sub ScanNextClient()
        Me.cmClientSelect17.HasMoreRows = Me.ClientSelect17.Read()
        Me.RcdFound11 = 0
        Me.ScanLoadClient()
    End Sub

    ''' <summary>
    ''' Copies reader ordinals 0 to 46 into rowClient by column name, so the ordinals must follow
    ''' the column order of m_SelectString11. Gx_mode is set to Select whether or not a row is
    ''' present. Fields are written only while HasMoreRows is true, otherwise rowClient is left
    ''' untouched.
    ''' </summary>
    Private Sub ScanLoadClient()
        Me.Gx_mode = Data.StatementType.Select
        If Me.cmClientSelect17.HasMoreRows Then
            Me.RcdFound11 = 1
            rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(Me.ClientSelect17, 0)
            rowClient("MailingList") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 1)
            rowClient("Deceased") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 2)
            rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 3)
            rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(Me.ClientSelect17, 4)
            rowClient("FriendlyClientID") = dsDefault.Db.GetString(Me.ClientSelect17, 5)
            ' Name, health fund, Medicare and custom text values are right-trimmed to drop
            ' trailing padding, while other strings are stored as read.
            rowClient("FirstName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 6))
            rowClient("LastName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 7))
            rowClient("PreferredName") = dsDefault.Db.GetString(Me.ClientSelect17, 8)
            rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(Me.ClientSelect17, 9)
            rowClient("Notes") = dsDefault.Db.GetString(Me.ClientSelect17, 10)
            rowClient("HealthFundMemberID") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 11))
            rowClient("MedicareNo") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 12))
            rowClient("MedicareExpiry") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 13))
            rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 14)
            rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 15)
            rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(Me.ClientSelect17, 16)
            rowClient("ClientTitle") = dsDefault.Db.GetString(Me.ClientSelect17, 17)
            rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(Me.ClientSelect17, 18)
            rowClient("ClientCreated") = dsDefault.Db.GetDateTime(Me.ClientSelect17, 19)
            rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(Me.ClientSelect17, 20)
            rowClient("OccupationDetails") = dsDefault.Db.GetString(Me.ClientSelect17, 21)
            rowClient("Gender") = dsDefault.Db.GetString(Me.ClientSelect17, 22)
            rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(Me.ClientSelect17, 23)
            rowClient("ClientCustomText1") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 24))
            rowClient("ClientCustomText2") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Me.ClientSelect17, 25))
            rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 26)
            rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 27)
            rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 28)
            rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 29)
            rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 30)
            rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(Me.ClientSelect17, 31)
            rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(Me.ClientSelect17, 32)
            rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(Me.ClientSelect17, 33)
            rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(Me.ClientSelect17, 34)
            rowClient("RedFlag") = dsDefault.Db.GetBoolean(Me.ClientSelect17, 35)
            rowClient("RedFlagNote") = dsDefault.Db.GetString(Me.ClientSelect17, 36)
            rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(Me.ClientSelect17, 37)
            rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(Me.ClientSelect17, 38)
            rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(Me.ClientSelect17, 39)
            rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(Me.ClientSelect17, 40)
            rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(Me.ClientSelect17, 41)
            rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(Me.ClientSelect17, 42)
            rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(Me.ClientSelect17, 43)
            rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(Me.ClientSelect17, 44)
            rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(Me.ClientSelect17, 45)
            rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(Me.ClientSelect17, 46)
            rowClient("ClientTitle") = dsDefault.Db.GetString(Me.ClientSelect17, 17)
        End If
    End Sub

    ''' <summary>
    ''' Closes the client reader. LoadDataClient calls it only after it has stopped reading, and
    ''' after that ScanNextClient cannot be used until a new fetch.
    ''' </summary>
    Private Sub ScanEndClient()
        Me.ClientSelect17.Close()
    End Sub

    ''' <summary>
    ''' Raises the client updating event with the current rowClient and Gx_mode, so handlers see the
    ''' row and whether it is being selected or changed.
    ''' </summary>
    Private Sub AfterConfirmClient()

        Me.OnClientUpdating(New ClientDetailsDataAdapter.ClientEventArgs(Me.rowClient, Me.Gx_mode))

    End Sub

    ''' <summary>
    ''' Replaces rowClient with a new row built from the Client table's schema. ScanLoadClient fills
    ''' it, and LoadRowClient stores it.
    ''' </summary>
    Private Sub CreateNewRowClient()
        rowClient = ClientDetailsSet.Client.NewClientRow()
    End Sub

    ''' <summary>
    ''' Loads all clients and their children. A fresh rowClient is created first because
    ''' ScanStartClient fills rowClient before storing it. BeginLoadData suspends notifications,
    ''' index upkeep and constraint checks on each table during the bulk load, and EndLoadData
    ''' resumes them.
    ''' </summary>
    Private Sub LoadChildClient(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforce As Boolean

        Me.CreateNewRowClient()
        ' Saved before loading and written back at the end so the caller's EnforceConstraints
        ' setting is kept.
        enforce = Me.ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        Me.ScanStartClient(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        Me.ClientDetailsSet.EnforceConstraints = enforce

    End Sub

    ''' <summary>
    ''' Stores up to maxRows clients from the open reader. Example: maxRows = 2 with three rows
    ''' stores two and stops when CurrentRow reaches 2. A negative maxRows never equals CurrentRow,
    ''' so every row is stored. maxRows = 0 stores none.
    ''' </summary>
    Private Sub LoadDataClient(ByVal maxRows As Integer)
        Dim CurrentRow As Integer = 0
        If Me.RcdFound11 <> 0 Then
            ' Refills rowClient from the current reader row so the first stored row has every
            ' field set.
            ScanLoadClient()
            While (Me.RcdFound11 <> 0 AndAlso CurrentRow <> maxRows)
                CurrentRow += 1
                ' After each store a fresh row is created before the reader advances, so the next
                ' record never overwrites one already stored.
                Me.LoadRowClient()
                Me.CreateNewRowClient()
                Me.ScanNextClient()
            End While
        End If
        ' The loop leaves RcdFound11 at 0 when it runs the reader dry. It is set back to 1 when
        ' anything was stored so the caller still loads the children.
        If CurrentRow > 0 Then
            Me.RcdFound11 = 1
        End If
        Me.ScanEndClient()
        ' Points rowClient at the last stored client in place of the empty row created in the
        ' loop. Child parameter binding then reads real values.
        If (ClientDetailsSet.Client.Count > 0) Then
            rowClient = ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Wraps ScanByClientGUID in the same BeginLoadData and EndLoadData sequence and
    ''' EnforceConstraints restore as LoadChildClient. Afterwards it leaves rowClient on the last
    ''' Client row, if any.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforce As Boolean = Me.ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByClientGUID(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        ClientDetailsSet.EnforceConstraints = enforce
        If (ClientDetailsSet.Client.Count > 0) Then
            rowClient = ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same wrapper around the ClientLastUpdatedBy scan. No new row is created first, so the
    ''' rowClient that holds the filter value is the one ScanByClientLastUpdatedBy reads before
    ''' fetching.
    ''' </summary>
    Private Sub LoadByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforce As Boolean = Me.ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
        ClientDetailsSet.Phone.BeginLoadData()
        ClientDetailsSet.Address.BeginLoadData()
        ClientDetailsSet.Contacts.BeginLoadData()
        ClientDetailsSet.ClientMedications.BeginLoadData()
        ClientDetailsSet.Client.BeginLoadData()
        ScanByClientLastUpdatedBy(startRow, maxRows)
        ClientDetailsSet.ClientMedicalConditions.EndLoadData()
        ClientDetailsSet.ClientSupplements.EndLoadData()
        ClientDetailsSet.Referral.EndLoadData()
        ClientDetailsSet.Email.EndLoadData()
        ClientDetailsSet.Phone.EndLoadData()
        ClientDetailsSet.Address.EndLoadData()
        ClientDetailsSet.Contacts.EndLoadData()
        ClientDetailsSet.ClientMedications.EndLoadData()
        ClientDetailsSet.Client.EndLoadData()
        Me.ClientDetailsSet.EnforceConstraints = enforce
        ' Runs after EndLoadData so rowClient ends on the last loaded client even when the scan
        ' stored no rows but the table already held some.
        If (ClientDetailsSet.Client.Count > 0) Then
            rowClient = ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
        End If
    End Sub

End Class
End Namespace
