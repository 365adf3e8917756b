' Reads Client rows, joined to their title from Titles, into the ClientDetailsSet dataset one page
' at a time. Each ScanBy or ScanStart method here builds a SELECT ordered by ClientGUID, filtered
' on at most one column whose value comes from the current rowClient. It opens a reader into
' ClientSelect16 and copies the first row into rowClient through ScanLoadClient. LoadDataClient
' then skips startRow rows, hands up to maxRows rows to LoadRowClient, and closes the reader,
' while the Load methods wrap that work in BeginLoadData and EndLoadData on the Client table and
' its child tables. RcdFound11, rowClient, cmClientSelect16 and ClientSelect16 are shared state,
' so a scan must be opened before ScanNextClient, SkipNextClient or ScanEndClient is called.
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.Security

Namespace MPBF.SQLCE

Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter, IClientDetailsDataAdapter

#Region " Member Variables "
#End Region
    
    ''' <summary>
    ''' Binds the PreferredPaymentTypeGUID filter onto a command supplied by the caller, taking the
    ''' value from rowClient. The parameter is created only when the command has none, so a reused
    ''' command keeps one positional parameter at index 0 and each call only overwrites its value.
    ''' </summary>
    Private Sub SetParametersPreferredPaymentTypeGUIDClient(ByVal m_Command As ReadWriteCommand)
        If Not m_Command.IDbCommand.Parameters.Count > 0 Then
            m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        m_Command.SetParameter(0, rowClient("PreferredPaymentTypeGUID")) 
    End Sub
    
    ''' <summary>
    ''' Opens a reader over the Client rows whose OccupationGUID equals rowClient's OccupationGUID,
    ''' so the caller must set that column on rowClient first. The WHERE clause is kept in the
    ''' shared m_WhereString and spliced in between the join and the ORDER BY. Ordering by
    ''' ClientGUID gives the fixed sequence that the startRow skipping in LoadDataClient depends on.
    ''' </summary>
    Private Sub ScanByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The single ? is a positional placeholder, matched to parameter index 0 below.
        m_WhereString = " WHERE TM1.[OccupationGUID] = ?"
        Dim SelectString00 As String = "SELECT " + m_SelectString11 + "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + "  ORDER BY TM1.[ClientGUID] "
        ' The command is stored in a field so that ScanNextClient, SkipNextClient and
        ' ScanEndClient can keep working with the same reader after this method returns.
        cmClientSelect16 = connDefault.GetNewCommand(SelectString00, False)
        If Not cmClientSelect16.IDbCommand.Parameters.Count > 0 Then
            cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientSelect16.SetParameterGuid(0, rowClient("OccupationGUID"))
        ClientSelect16 = cmClientSelect16.FetchData()

        ' RcdFound11 is reset so that it stays 0 when the query returns no rows; ScanLoadClient
        ' sets it to 1 only when a current row exists.
        RcdFound11 = 0
        ScanLoadClient()
    End Sub
	
    ''' <summary>
    ''' Binds the OccupationGUID filter onto a given command as a UniqueIdentifier, following the
    ''' same add-once, overwrite-value pattern as the other SetParameters helpers.
    ''' </summary>
    Private Sub SetParametersOccupationGUIDClient(ByVal m_Command As ReadWriteCommand)
        If Not m_Command.IDbCommand.Parameters.Count > 0 Then
            m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
        End If
        m_Command.SetParameterGuid(0, rowClient("OccupationGUID")) 
    End Sub
    
    ''' <summary>
    ''' Same scan shape as ScanByOccupationGUID, filtering on rowClient's ClientTitleGUID, which is
    ''' also the column the Titles join matches on.
    ''' </summary>
    Private Sub ScanByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientTitleGUID] = ?"
        Dim SelectString00 As String = "SELECT " + m_SelectString11 + "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + "  ORDER BY TM1.[ClientGUID] "
        cmClientSelect16 = connDefault.GetNewCommand(SelectString00, False)
        If Not cmClientSelect16.IDbCommand.Parameters.Count > 0 Then
            cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientSelect16.SetParameter(0, rowClient("ClientTitleGUID"))
        ClientSelect16 = cmClientSelect16.FetchData()

        RcdFound11 = 0
        ScanLoadClient()
    End Sub
	
    Private Sub SetParametersClientTitleGUIDClient(ByVal m_Command As ReadWriteCommand)
        If Not m_Command.IDbCommand.Parameters.Count > 0 Then
            m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
        End If
        m_Command.SetParameter(0, rowClient("ClientTitleGUID")) 
    End Sub
    
    ''' <summary>
    ''' Filters on an integer column, so the parameter is typed SqlDbType.Int instead of
    ''' UniqueIdentifier.
    ''' </summary>
    Private Sub ScanByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientEntryTypeID] = ?"
        Dim SelectString00 As String = "SELECT " + m_SelectString11 + "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + "  ORDER BY TM1.[ClientGUID] "
        cmClientSelect16 = connDefault.GetNewCommand(SelectString00, False)
        If Not cmClientSelect16.IDbCommand.Parameters.Count > 0 Then
            cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
        End If
        cmClientSelect16.SetParameter(0, rowClient("ClientEntryTypeID"))
        ClientSelect16 = cmClientSelect16.FetchData()

        RcdFound11 = 0
        ScanLoadClient()
    End Sub
	
    Private Sub SetParametersClientEntryTypeIDClient(ByVal m_Command As ReadWriteCommand)
        If Not m_Command.IDbCommand.Parameters.Count > 0 Then
            m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
        End If
        m_Command.SetParameter(0, rowClient("ClientEntryTypeID")) 
    End Sub
    
    ''' <summary>
    ''' Integer filter on ClientCreatedBy, with the value taken from rowClient before the query
    ''' runs.
    ''' </summary>
    Private Sub ScanByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientCreatedBy] = ?"
        Dim SelectString00 As String = "SELECT " + m_SelectString11 + "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + "  ORDER BY TM1.[ClientGUID] "
        cmClientSelect16 = connDefault.GetNewCommand(SelectString00, False)
        If Not cmClientSelect16.IDbCommand.Parameters.Count > 0 Then
            cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
        End If
        cmClientSelect16.SetParameter(0, rowClient("ClientCreatedBy"))
        ClientSelect16 = cmClientSelect16.FetchData()

        RcdFound11 = 0
        ScanLoadClient()
    End Sub
	
    Private Sub SetParametersClientCreatedByClient(ByVal m_Command As ReadWriteCommand)
        If Not m_Command.IDbCommand.Parameters.Count > 0 Then
            m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
        End If
        m_Command.SetParameter(0, rowClient("ClientCreatedBy")) 
    End Sub
    
    ''' <summary>
    ''' Integer filter on ClientLastUpdatedBy, with the value taken from rowClient before the query
    ''' runs.
    ''' </summary>
    Private Sub ScanByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientLastUpdatedBy] = ?"
        Dim SelectString00 As String = "SELECT " + m_SelectString11 + "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + "  ORDER BY TM1.[ClientGUID] "
        cmClientSelect16 = connDefault.GetNewCommand(SelectString00, False)
        If Not cmClientSelect16.IDbCommand.Parameters.Count > 0 Then
            cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
        End If
        cmClientSelect16.SetParameter(0, rowClient("ClientLastUpdatedBy"))
        ClientSelect16 = cmClientSelect16.FetchData()

        RcdFound11 = 0
        ScanLoadClient()
    End Sub
	
    Private Sub SetParametersClientLastUpdatedByClient(ByVal m_Command As ReadWriteCommand)
        If Not m_Command.IDbCommand.Parameters.Count > 0 Then
            m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
        End If
        m_Command.SetParameter(0, rowClient("ClientLastUpdatedBy")) 
    End Sub
    
    ''' <summary>
    ''' Reads every Client row in ClientGUID order. m_WhereString is cleared because it is a shared
    ''' field, so a filter left by an earlier ScanBy call would otherwise end up in this query. No
    ''' parameter is added because the statement has no placeholder.
    ''' </summary>
    Private Sub ScanStartClient(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim SelectString00 As String = "SELECT " + m_SelectString11 + "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + "  ORDER BY TM1.[ClientGUID] "
        cmClientSelect16 = connDefault.GetNewCommand(SelectString00, False)
        ClientSelect16 = cmClientSelect16.FetchData()

        RcdFound11 = 0
        ScanLoadClient()
    End Sub
	
    ''' <summary>
    ''' Left empty because the unfiltered scan has no placeholder to bind.
    ''' </summary>
    Private Sub SetParametersClientClient(ByVal m_Command As ReadWriteCommand)
    End Sub
    
    ''' <summary>
    ''' Advances the open reader and copies the new current row into rowClient. When Read returns
    ''' False, HasMoreRows becomes False and RcdFound11 stays 0, which ends the loading loop in
    ''' LoadDataClient.
    ''' </summary>
    Private Sub ScanNextClient()
        cmClientSelect16.HasMoreRows = ClientSelect16.Read()
        RcdFound11 = 0
        ScanLoadClient()
    End Sub
    
    ''' <summary>
    ''' Advances the reader without copying any columns, which LoadDataClient uses to pass over the
    ''' rows before the requested page. RcdFound11 still reports whether a row exists, so the skip
    ''' loop can stop early on a short result.
    ''' </summary>
    Private Sub SkipNextClient()
        cmClientSelect16.HasMoreRows = ClientSelect16.Read()
        RcdFound11 = 0
        If cmClientSelect16.HasMoreRows Then
            RcdFound11 = 1
        End If
    End Sub
    
    ''' <summary>
    ''' Copies the reader's current row into rowClient by column ordinal, so ordinals 0 to 46 must
    ''' match the column order in m_SelectString11; any change to that list must be mirrored here.
    ''' Gx_mode is set to Select even when no row is present.
    ''' </summary>
    Private Sub ScanLoadClient()
        Gx_mode = StatementType.Select
        ' When there is no current row, rowClient is left untouched and RcdFound11 keeps the 0
        ' that every caller here sets just before.
        If cmClientSelect16.HasMoreRows Then
            RcdFound11 = 1
            rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 0)
            rowClient("MailingList") = dsDefault.Db.GetBoolean(ClientSelect16, 1)
            rowClient("Deceased") = dsDefault.Db.GetBoolean(ClientSelect16, 2)
            rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(ClientSelect16, 3)
            rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(ClientSelect16, 4)
            rowClient("FriendlyClientID") = dsDefault.Db.GetString(ClientSelect16, 5)
            ' The name, health fund, Medicare and custom text fields are right-trimmed, while the
            ' other strings are stored exactly as read.
            rowClient("FirstName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 6))
            rowClient("LastName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 7))
            rowClient("PreferredName") = dsDefault.Db.GetString(ClientSelect16, 8)
            rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(ClientSelect16, 9)
            rowClient("Notes") = dsDefault.Db.GetString(ClientSelect16, 10)
            rowClient("HealthFundMemberID") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 11))
            rowClient("MedicareNo") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 12))
            rowClient("MedicareExpiry") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 13))
            rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(ClientSelect16, 14)
            rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(ClientSelect16, 15)
            rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(ClientSelect16, 16)
            rowClient("ClientTitle") = dsDefault.Db.GetString(ClientSelect16, 17)
            rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(ClientSelect16, 18)
            rowClient("ClientCreated") = dsDefault.Db.GetDateTime(ClientSelect16, 19)
            rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(ClientSelect16, 20)
            rowClient("OccupationDetails") = dsDefault.Db.GetString(ClientSelect16, 21)
            rowClient("Gender") = dsDefault.Db.GetString(ClientSelect16, 22)
            rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(ClientSelect16, 23)
            rowClient("ClientCustomText1") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 24))
            rowClient("ClientCustomText2") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect16, 25))
            rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(ClientSelect16, 26)
            rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(ClientSelect16, 27)
            rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(ClientSelect16, 28)
            rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(ClientSelect16, 29)
            rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(ClientSelect16, 30)
            rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(ClientSelect16, 31)
            rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(ClientSelect16, 32)
            rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(ClientSelect16, 33)
            rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(ClientSelect16, 34)
            rowClient("RedFlag") = dsDefault.Db.GetBoolean(ClientSelect16, 35)
            rowClient("RedFlagNote") = dsDefault.Db.GetString(ClientSelect16, 36)
            rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(ClientSelect16, 37)
            rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 38)
            rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 39)
            rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 40)
            rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(ClientSelect16, 41)
            rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(ClientSelect16, 42)
            rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(ClientSelect16, 43)
            rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(ClientSelect16, 44)
            rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(ClientSelect16, 45)
            rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(ClientSelect16, 46)
            rowClient("ClientTitle") = dsDefault.Db.GetString(ClientSelect16, 17)
        End If
    End Sub

    ''' <summary>
    ''' Closes the reader opened by the last scan. LoadDataClient calls this once paging is
    ''' finished, and no Next or Skip call can follow until a new scan is opened.
    ''' </summary>
    Private Sub ScanEndClient()
        ClientSelect16.Close()
    End Sub

    ''' <summary>
    ''' Raises the updating event with the current rowClient and the mode held in Gx_mode, which is
    ''' Select after any scan in this file.
    ''' </summary>
    Private Sub AfterConfirmClient()
		OnClientUpdating(New ClientEventArgs(rowClient, Gx_mode))
    End Sub

    ''' <summary>
    ''' NewClientRow builds a row with the Client table's schema without adding it to the table. A
    ''' new one is created after each LoadRowClient so that the next ScanLoadClient writes into a
    ''' fresh object rather than the row just handed over.
    ''' </summary>
    Private Sub CreateNewRowClient()
        rowClient = ClientDetailsSet.Client.NewClientRow
    End Sub
    
    ''' <summary>
    ''' Loads one page of all clients. BeginLoadData on each table turns off notifications, index
    ''' maintenance and constraint checks while rows arrive; EndLoadData turns them back on and
    ''' checks constraints at that point, so a violating row surfaces there instead of partway
    ''' through the load. EnforceConstraints is read before and written back afterwards, leaving the
    ''' dataset-wide setting as the caller had it.
    ''' </summary>
    Private Sub LoadChildClient(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowClient()
        Dim prevEnforceConstraints As Boolean = ClientDetailsSet.EnforceConstraints
        ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
        ClientDetailsSet.ClientSupplements.BeginLoadData()
        ClientDetailsSet.Referral.BeginLoadData()
        ClientDetailsSet.Email.BeginLoadData()
		ClientDetailsSet.Phone.BeginLoadData()
		ClientDetailsSet.Address.BeginLoadData()
		ClientDetailsSet.Contacts.BeginLoadData()
		ClientDetailsSet.ClientMedications.BeginLoadData()
        ' The Client table is begun last and ended last, after all of its child tables.
        ClientDetailsSet.Client.BeginLoadData()

        ScanStartClient(startRow, maxRows)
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
        ClientDetailsSet.EnforceConstraints = prevEnforceConstraints
    End Sub

    ''' <summary>
    ''' Pages through the open reader. Example: six matching rows, startRow 2, maxRows 3. The scan
    ''' has copied row 1, two skips move the reader to row 3, ScanLoadClient copies it, and rows 3,
    ''' 4 and 5 are loaded. The final ScanNextClient has already copied row 6 into rowClient when
    ''' the count reaches 3, so that row is left unloaded.
    ''' </summary>
    Private Sub LoadDataClient(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' If startRow reaches past the last row, RcdFound11 drops to 0, the loop stops, and
        ' nothing is loaded.
        While RcdFound11 <> 0 AndAlso startRow > 0
            startRow = startRow - 1
            SkipNextClient()
        End While
        Dim totalLoaded As Integer = 0
        If RcdFound11 <> 0 Then
            ' SkipNextClient moves the reader without copying, so the current row is copied again
            ' here. With startRow 0, this repeats the copy that the scan already made.
            ScanLoadClient()
            'Loading the data into dataset factory
            While (RcdFound11 <> 0 AndAlso totalLoaded <> maxRows)
                ' maxRows of 0 loads nothing, because the count starts at 0. A negative maxRows
                ' never matches the rising count, so every remaining row is loaded.
                totalLoaded = totalLoaded + 1
                LoadRowClient()
                CreateNewRowClient()
                ScanNextClient()
            End While
        End If
        ' The loop exits with RcdFound11 at 0 once rows run out, so it is set back to 1 to tell
        ' the caller that at least one row was loaded.
        If totalLoaded > 0 Then
            RcdFound11 = 1
        End If
        ScanEndClient()
    End Sub

    ''' <summary>
    ''' Uses the same table bracketing as LoadChildClient but does not create a new row first, so
    ''' rowClient keeps the values the caller placed there for the scan to use.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim prevEnforceConstraints As Boolean = ClientDetailsSet.EnforceConstraints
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
        ClientDetailsSet.EnforceConstraints = prevEnforceConstraints
    End Sub

    ''' <summary>
    ''' ScanByClientLastUpdatedBy reads rowClient's ClientLastUpdatedBy as its filter, so the caller
    ''' must set that column before calling. No new row is created here, for the same reason.
    ''' </summary>
    Private Sub LoadByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim prevEnforceConstraints As Boolean = ClientDetailsSet.EnforceConstraints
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
        ClientDetailsSet.EnforceConstraints = prevEnforceConstraints
    End Sub

End Class


End Namespace
