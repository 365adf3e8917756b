' Writes a client's pending child-row changes to the database and reads clients, with their child
' collections, by one of three key columns. ProcessLevelClient runs eight nested-level passes in a
' fixed order. Each pass takes the changed rows of one child table in ClientDetailsSet whose
' ClientGUID matches rowClient, reads each one, sets Gx_mode and calls that table's insert, delete
' or update routine. Each ScanBy method builds a SELECT over Client left-joined to Titles, with
' one of three paging shapes, and binds a key taken from rowClient. It loads the client rows and,
' only when a record was found, runs the same eight child scans with the same WHERE text and key.
' rowClient, m_WhereString, scmdbuf, cmClientSelect17, RcdFound11 and Gx_mode are shared class
' state that these calls read and overwrite in turn.
#Region " Imports "
Imports System.Data
Imports System.Data.SqlClient

Imports vellaLix.MPBF
Imports vellaLix.MPBF.QueryUtils
Imports Deklarit.Data
Imports Deklarit.Utils
#End Region

Namespace MPBF.SQL
  Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter, IClientDetailsDataAdapter

#Region " Private Fields "

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Saves one client's changed medication rows. The same pattern is repeated for every other
    ''' child table below. The loop reuses the class field rowClientMedications, so the Read,
    ''' Insert, Delete and Update routines act on whichever row the loop has just assigned.
    ''' </summary>
    Private Sub ProcessNestedLevelClientmedications()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.ClientMedications.Rows
        rowClientMedications = CType(currentrow, ClientDetailsDataSet.ClientMedicationsRow)

        ' Unchanged rows are skipped entirely, so a row whose state is Unchanged or Detached never
        ' reaches the database here.
        If Helpers.IsRowChanged(rowClientMedications) Then

          ' A deleted DataRow throws if its current values are read, so for deleted rows the
          ' foreign key comes from the Original version instead.
          If rowClientMedications.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowClientMedications.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowClientMedications("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          ' Despite its name, the flag is true whenever the child row's ClientGUID equals the
          ' client being processed, whatever its state. Rows belonging to other clients in the
          ' same dataset are left for their own client's pass.
          If IsRowDeleted Then
            ReadRowClientmedications()
            ' An Added row always becomes an insert. Any other changed row becomes a delete when
            ' _Gxremove119 is set and an update otherwise, and Gx_mode records which statement is
            ' being run.
            If rowClientMedications.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertClientmedications()
            ElseIf _Gxremove119 Then
              Gx_mode = StatementType.Delete
              DeleteClientmedications()
            Else
              Gx_mode = StatementType.Update
              UpdateClientmedications()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed contact rows for the current client, normalising the date and time columns of
    ''' live rows before the ownership test.
    ''' </summary>
    Private Sub ProcessNestedLevelContacts()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.Contacts.Rows
        rowContacts = CType(currentrow, ClientDetailsDataSet.ContactsRow)

        If Helpers.IsRowChanged(rowContacts) Then

          ' Only non-deleted rows are normalised: a deleted row's current values cannot be read or
          ' assigned. ContactDate keeps only its date part, so two entries on the same day compare
          ' and store alike whatever time was typed.
          If rowContacts.RowState <> DataRowState.Deleted Then

            rowContacts("ContactDate") = DateTimeUtil.ResetTimeObject(rowContacts("ContactDate"))

          End If

          ' ContactTime drops its milliseconds before saving, so the stored value matches what the
          ' row holds after the write.
          If rowContacts.RowState <> DataRowState.Deleted Then

            rowContacts("ContactTime") = DateTimeUtil.ResetMillisecondsObject(rowContacts("ContactTime"))

          End If

          ' The key test repeats the one used for medications: Original version for deleted rows,
          ' current value for the rest.
          If rowContacts.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowContacts.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowContacts("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowContacts()
            If rowContacts.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertContacts()
            ElseIf _Gxremove123 Then
              Gx_mode = StatementType.Delete
              DeleteContacts()
            Else
              Gx_mode = StatementType.Update
              UpdateContacts()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed address rows belonging to rowClient, using the same select, read and dispatch
    ''' steps as the other child levels.
    ''' </summary>
    Private Sub ProcessNestedLevelAddress()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.Address.Rows
        rowAddress = CType(currentrow, ClientDetailsDataSet.AddressRow)

        If Helpers.IsRowChanged(rowAddress) Then

          If rowAddress.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowAddress.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowAddress("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowAddress()
            If rowAddress.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertAddress()
            ElseIf _Gxremove130 Then
              Gx_mode = StatementType.Delete
              DeleteAddress()
            Else
              Gx_mode = StatementType.Update
              UpdateAddress()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed phone rows belonging to rowClient, choosing the insert, delete or update
    ''' routine per row.
    ''' </summary>
    Private Sub ProcessNestedLevelPhone()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.Phone.Rows
        rowPhone = CType(currentrow, ClientDetailsDataSet.PhoneRow)

        If Helpers.IsRowChanged(rowPhone) Then

          If rowPhone.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowPhone.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowPhone("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowPhone()
            If rowPhone.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertPhone()
            ElseIf _Gxremove137 Then
              Gx_mode = StatementType.Delete
              DeletePhone()
            Else
              Gx_mode = StatementType.Update
              UpdatePhone()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed email rows belonging to rowClient, choosing the insert, delete or update
    ''' routine per row.
    ''' </summary>
    Private Sub ProcessNestedLevelEmail()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.Email.Rows
        rowEmail = CType(currentrow, ClientDetailsDataSet.EmailRow)

        If Helpers.IsRowChanged(rowEmail) Then

          If rowEmail.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowEmail.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowEmail("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowEmail()
            If rowEmail.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertEmail()
            ElseIf _Gxremove144 Then
              Gx_mode = StatementType.Delete
              DeleteEmail()
            Else
              Gx_mode = StatementType.Update
              UpdateEmail()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed referral rows belonging to rowClient; ReferralDate on live rows is cut to its
    ''' date part first.
    ''' </summary>
    Private Sub ProcessNestedLevelReferral()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.Referral.Rows
        rowReferral = CType(currentrow, ClientDetailsDataSet.ReferralRow)

        If Helpers.IsRowChanged(rowReferral) Then

          ' Skipped for deleted rows, whose current values are inaccessible; ResetTimeObject
          ' receives and returns the column as an object, so a DBNull value passes through the
          ' same call.
          If rowReferral.RowState <> DataRowState.Deleted Then

            rowReferral("ReferralDate") = DateTimeUtil.ResetTimeObject(rowReferral("ReferralDate"))

          End If

          If rowReferral.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowReferral.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowReferral("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowReferral()
            If rowReferral.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertReferral()
            ElseIf _Gxremove148 Then
              Gx_mode = StatementType.Delete
              DeleteReferral()
            Else
              Gx_mode = StatementType.Update
              UpdateReferral()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed supplement rows belonging to rowClient, choosing the insert, delete or update
    ''' routine per row.
    ''' </summary>
    Private Sub ProcessNestedLevelClientsupplements()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.ClientSupplements.Rows
        rowClientSupplements = CType(currentrow, ClientDetailsDataSet.ClientSupplementsRow)

        If Helpers.IsRowChanged(rowClientSupplements) Then

          If rowClientSupplements.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowClientSupplements.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowClientSupplements("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowClientsupplements()
            If rowClientSupplements.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertClientsupplements()
            ElseIf _Gxremove163 Then
              Gx_mode = StatementType.Delete
              DeleteClientsupplements()
            Else
              Gx_mode = StatementType.Update
              UpdateClientsupplements()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Saves changed medical-condition rows belonging to rowClient, choosing the insert, delete or
    ''' update routine per row.
    ''' </summary>
    Private Sub ProcessNestedLevelClientmedicalconditions()
      Dim currentrow As DataRow
      Dim IsRowDeleted As Boolean

      For Each currentrow In ClientDetailsSet.ClientMedicalConditions.Rows
        rowClientMedicalConditions = CType(currentrow, ClientDetailsDataSet.ClientMedicalConditionsRow)

        If Helpers.IsRowChanged(rowClientMedicalConditions) Then

          If rowClientMedicalConditions.RowState <> DataRowState.Deleted Then
            IsRowDeleted = rowClientMedicalConditions.ClientGUID.Equals(rowClient.ClientGUID)
          Else
            IsRowDeleted = rowClientMedicalConditions("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
          End If
          If IsRowDeleted Then
            ReadRowClientmedicalconditions()
            If rowClientMedicalConditions.RowState = DataRowState.Added Then
              Gx_mode = StatementType.Insert
              InsertClientmedicalconditions()
            ElseIf _Gxremove167 Then
              Gx_mode = StatementType.Delete
              DeleteClientmedicalconditions()
            Else
              Gx_mode = StatementType.Update
              UpdateClientmedicalconditions()
            End If
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Runs every child-level save for the current client. Each nested pass overwrites Gx_mode per
    ''' row, so the parent's mode is kept in sMode11 and put back once all passes finish. Code
    ''' running after this call sees the mode the client row itself was processed in.
    ''' </summary>
    Private Sub ProcessLevelClient()

      ' Save parent mode
      sMode11 = Gx_mode

      ' The passes run in this fixed order. Reordering them changes the order in which child
      ' statements reach the database.
      ProcessNestedLevelClientmedications()
      ProcessNestedLevelContacts()
      ProcessNestedLevelAddress()
      ProcessNestedLevelPhone()
      ProcessNestedLevelEmail()
      ProcessNestedLevelReferral()
      ProcessNestedLevelClientsupplements()
      ProcessNestedLevelClientmedicalconditions()

      ' Restore parent mode
      Gx_mode = sMode11
    End Sub

#End Region

#Region " Private Sub "

    ''' <summary>
    ''' Clears the modified marker once the client level is done, so a later check of IsModified
    ''' sees the level as unchanged.
    ''' </summary>
    Private Sub EndLevelClient()
      IsModified = 0
    End Sub

    ''' <summary>
    ''' Loads clients whose ClientGUID equals rowClient's, then their child rows. startRow and
    ''' maxRows page the result in ClientGUID order, and the same pair is passed on to every child
    ''' scan.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Int32, ByVal maxRows As Int32)
      m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"

      ' A negative maxRows means no limit and falls to the plain SELECT below. Otherwise the query
      ' is limited to maxRows rows starting after startRow.
      If maxRows >= 0 Then

        ' With no offset, TOP is enough. For example, startRow 0 and maxRows 25 yields SELECT TOP
        ' 25; maxRows 0 yields TOP 0, which returns no rows.
        If startRow = 0 Then
          scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

        Else
          ' With an offset, rows are numbered by ROW_NUMBER in ClientGUID order and a window is
          ' kept. For example, startRow 20 and maxRows 10 gives DK_PAGENUM BETWEEN 21 AND 30, the
          ' 21st to 30th matching rows.
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

        End If

      Else
        ' No limit applies here, and startRow is not used in this branch.
        scmdbuf = ("SELECT " + (m_SelectString11 + " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID] "))

      End If

      ' A new command is fetched for the freshly built text each time, since the text differs with
      ' the paging values.
      cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

      ' The parameter is added only when the command has none, so a command that already carries
      ' it is not given a duplicate. The value is then always written to slot 0.
      If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
        cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
      End If
      cmClientSelect17.SetParameterGuid(0, rowClient("ClientGUID"))

      ' RcdFound11 is cleared before ScanLoadClient and LoadDataClient run. The child scans
      ' further down depend on what those two calls leave in it.
      ClientSelect17 = cmClientSelect17.FetchData
      RcdFound11 = 0
      ScanLoadClient()
      LoadDataClient(maxRows)
      ' Child tables are queried only when the client query found at least one record; an empty
      ' client result leaves every child collection unloaded.
      If (RcdFound11 > 0) Then

        ' Each child scan is given the parent's WHERE text, which filters on TM1's key column,
        ' plus the same paging values. Its key is bound between the scan-start call and the fetch,
        ' so the fetch runs with the current client's value.
        SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmClientMedicationsSelect2)
        SubLvlFetchClientmedications()
        SubLoadDataClientmedications()


        SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmContactsSelect2)
        SubLvlFetchContacts()
        SubLoadDataContacts()


        SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmAddressSelect2)
        SubLvlFetchAddress()
        SubLoadDataAddress()


        SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmPhoneSelect2)
        SubLvlFetchPhone()
        SubLoadDataPhone()


        SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmEmailSelect2)
        SubLvlFetchEmail()
        SubLoadDataEmail()


        SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmReferralSelect2)
        SubLvlFetchReferral()
        SubLoadDataReferral()


        SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmClientSupplementsSelect2)
        SubLvlFetchClientsupplements()
        SubLoadDataClientsupplements()


        SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
        SetParametersClientGUIDClient(cmClientMedicalConditionsSelect2)
        SubLvlFetchClientmedicalconditions()
        SubLoadDataClientmedicalconditions()


      End If

    End Sub

    Private Sub SetParametersClientGUIDClient(ByVal m_Command As ReadWriteCommand)

      If m_Command.IDbCommand.Parameters.Count = 0 Then
        m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
      End If
      m_Command.SetParameterGuid(0, rowClient("ClientGUID"))

    End Sub

    ''' <summary>
    ''' Same flow as ScanByClientGUID, but the client query and every child scan filter on
    ''' MaritalStatusGUID. The key value is taken from rowClient, so the caller must set that column
    ''' before scanning.
    ''' </summary>
    Private Sub ScanByMaritalStatusGUID(ByVal startRow As Int32, ByVal maxRows As Int32)
      m_WhereString = " WHERE TM1.[MaritalStatusGUID] = @MaritalStatusGUID"

      If maxRows >= 0 Then

        If startRow = 0 Then
          scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

        Else
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

        End If

      Else
        scmdbuf = ("SELECT " + (m_SelectString11 + " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID] "))

      End If

      cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

      If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
        cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
      End If
      ' The value comes from rowClient. All clients sharing that marital status match, and each
      ' page is still ordered by ClientGUID.
      cmClientSelect17.SetParameterGuid(0, rowClient("MaritalStatusGUID"))

      ClientSelect17 = cmClientSelect17.FetchData
      RcdFound11 = 0
      ScanLoadClient()
      LoadDataClient(maxRows)
      If (RcdFound11 > 0) Then

        SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmClientMedicationsSelect2)
        SubLvlFetchClientmedications()
        SubLoadDataClientmedications()


        SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmContactsSelect2)
        SubLvlFetchContacts()
        SubLoadDataContacts()


        SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmAddressSelect2)
        SubLvlFetchAddress()
        SubLoadDataAddress()


        SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmPhoneSelect2)
        SubLvlFetchPhone()
        SubLoadDataPhone()


        SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmEmailSelect2)
        SubLvlFetchEmail()
        SubLoadDataEmail()


        SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmReferralSelect2)
        SubLvlFetchReferral()
        SubLoadDataReferral()


        SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmClientSupplementsSelect2)
        SubLvlFetchClientsupplements()
        SubLoadDataClientsupplements()


        SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
        SetParametersMaritalStatusGUIDClient(cmClientMedicalConditionsSelect2)
        SubLvlFetchClientmedicalconditions()
        SubLoadDataClientmedicalconditions()


      End If

    End Sub

    Private Sub SetParametersMaritalStatusGUIDClient(ByVal m_Command As ReadWriteCommand)

      If m_Command.IDbCommand.Parameters.Count = 0 Then
        m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
      End If
      m_Command.SetParameterGuid(0, rowClient("MaritalStatusGUID"))

    End Sub

    ''' <summary>
    ''' Same flow as the other scans, keyed on BenefitTypeGUID. Paging follows the same three cases:
    ''' TOP when startRow is 0, a ROW_NUMBER window otherwise, and no limit when maxRows is
    ''' negative.
    ''' </summary>
    Private Sub ScanByBenefitTypeGUID(ByVal startRow As Int32, ByVal maxRows As Int32)
      m_WhereString = " WHERE TM1.[BenefitTypeGUID] = @BenefitTypeGUID"

      If maxRows >= 0 Then

        If startRow = 0 Then
          scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

        Else
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

        End If

      Else
        scmdbuf = ("SELECT " + (m_SelectString11 + " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID] "))

      End If

      cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

      If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
        cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
      End If
      ' The value is bound with SetParameter instead of SetParameterGuid, while the parameter
      ' itself is declared as DbType.Guid.
      cmClientSelect17.SetParameter(0, rowClient("BenefitTypeGUID"))

      ClientSelect17 = cmClientSelect17.FetchData
      RcdFound11 = 0
      ScanLoadClient()
      LoadDataClient(maxRows)
      If (RcdFound11 > 0) Then

        SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmClientMedicationsSelect2)
        SubLvlFetchClientmedications()
        SubLoadDataClientmedications()


        SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmContactsSelect2)
        SubLvlFetchContacts()
        SubLoadDataContacts()


        SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmAddressSelect2)
        SubLvlFetchAddress()
        SubLoadDataAddress()


        SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmPhoneSelect2)
        SubLvlFetchPhone()
        SubLoadDataPhone()


        SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmEmailSelect2)
        SubLvlFetchEmail()
        SubLoadDataEmail()


        SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmReferralSelect2)
        SubLvlFetchReferral()
        SubLoadDataReferral()


        SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmClientSupplementsSelect2)
        SubLvlFetchClientsupplements()
        SubLoadDataClientsupplements()


        SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
        SetParametersBenefitTypeGUIDClient(cmClientMedicalConditionsSelect2)
        SubLvlFetchClientmedicalconditions()
        SubLoadDataClientmedicalconditions()


      End If

    End Sub

    Private Sub SetParametersBenefitTypeGUIDClient(ByVal m_Command As ReadWriteCommand)

      If m_Command.IDbCommand.Parameters.Count = 0 Then
        m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
      End If
      m_Command.SetParameter(0, rowClient("BenefitTypeGUID"))

    End Sub
#End Region

  End Class
End Namespace
