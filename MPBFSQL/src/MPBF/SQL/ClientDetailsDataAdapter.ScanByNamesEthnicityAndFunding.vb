' Loads Client rows that match one of five columns (ThirdPartyBillableGUID, FirstName, LastName,
' EthnicityGUID or HealthFundGUID), taking the value to match from the current rowClient. Each
' ScanBy method sets m_WhereString and builds scmdbuf in one of three SQL shapes chosen by
' startRow and maxRows. It then binds the value as parameter 0 on cmClientSelect17, fetches into
' ClientSelect17, and calls ScanLoadClient and then LoadDataClient. When RcdFound11 is positive
' afterwards, the same WHERE text, paging window and filter value drive eight child sublevel scans
' in a fixed order. Each region's SetParameters helper binds the filter value onto those child
' commands, so parent and child queries filter on the same value.
Imports Deklarit.Data
Imports Deklarit.Utils.StringUtil

Imports vellaLix.MPBF.ClientDetailsDataSet

Namespace MPBF.SQL

    Partial Public Class ClientDetailsDataAdapter

#Region " Named scans "

#Region " ThirdPartyBillableGUID "
        'scan parts
        Private Sub ScanByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' The filter compares against a named parameter rather than an inlined value. This
            ' same text is later passed to each sublevel scan start, and the child commands are
            ' bound with @ThirdPartyBillableGUID, so the name must match the one used in
            ' SetParametersThirdPartyBillableGUIDClient.
            m_WhereString = " WHERE TM1.[ThirdPartyBillableGUID] = @ThirdPartyBillableGUID"
            ' A negative maxRows means no limit and takes the plain query below; zero or more
            ' picks one of the two limited forms. Example: maxRows = -1 returns every matching
            ' client, ordered by ClientGUID.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' First page: TOP maxRows is enough because no rows need skipping. With
                    ' maxRows = 10 this returns the first ten matches by ClientGUID; with maxRows
                    ' = 0 it returns no rows.
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID]"
                Else
                    ' Later pages number the filtered rows with ROW_NUMBER ordered by ClientGUID,
                    ' which starts at 1, hence startRow + 1. Example: startRow = 20, maxRows = 10
                    ' gives BETWEEN 21 AND 30, the 21st to 30th matches. With maxRows = 0 the
                    ' bounds invert (21 AND 20) and nothing comes back. A sum past
                    ' Integer.MaxValue throws OverflowException under VB's default overflow
                    ' checking. The result also carries the DK_PAGENUM column next to the
                    ' m_SelectString11 columns.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1) & " AND " & CStr(startRow + maxRows)
                End If
            Else
                ' Unlimited form. Its ORDER BY on ClientGUID matches the limited forms, so rows
                ' come back in the same order whichever branch ran. NOLOCK on both tables lets the
                ' read proceed without taking shared locks. The LEFT JOIN keeps clients whose
                ' ClientTitleGUID has no Titles row.
                scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID] "
            End If
            ' execute query
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
            ' declare and set parameters
            If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
                ' The parameter is added only when the command has none, so a command that already
                ' carries it does not get a duplicate. The value is then set by position 0, which
                ' relies on this being the command's only parameter.
                cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
            End If
            ' The filter value is read from the current rowClient, so the caller must place the
            ' wanted ThirdPartyBillableGUID in that row before calling this scan.
            cmClientSelect17.SetParameter(0, rowClient("ThirdPartyBillableGUID"))
            ' The fetched result is kept in ClientSelect17 for the loading calls that follow.
            ClientSelect17 = cmClientSelect17.FetchData()
            ' RcdFound11 is cleared before loading so the check below reflects only this scan. The
            ' sublevels are scanned only if it is positive after ScanLoadClient and
            ' LoadDataClient(maxRows) have run.
            RcdFound11 = 0
            ' loop
            ScanLoadClient()
            ' end loop
            LoadDataClient(maxRows)
            ' due to the middle function, child sublevels must be filled separately
            If RcdFound11 > 0 Then
                ' scanning sublevel Clientmedications
                SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
                ' Each sublevel takes the same four steps: start the child scan with this WHERE
                ' text and paging window, bind the filter value onto that child's Select2 command,
                ' fetch, then load. The binding comes after the start call and before the fetch,
                ' so the child query runs with the same ThirdPartyBillableGUID as the parent.
                SetParametersThirdPartyBillableGUIDClient(cmClientMedicationsSelect2)
                SubLvlFetchClientmedications()
                SubLoadDataClientmedications()
                ' scanning sublevel Contacts
                SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmContactsSelect2)
                SubLvlFetchContacts()
                SubLoadDataContacts()
                ' scanning sublevel Address
                SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmAddressSelect2)
                SubLvlFetchAddress()
                SubLoadDataAddress()
                ' scanning sublevel Phone
                SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmPhoneSelect2)
                SubLvlFetchPhone()
                SubLoadDataPhone()
                ' scanning sublevel Email
                SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmEmailSelect2)
                SubLvlFetchEmail()
                SubLoadDataEmail()
                ' scanning sublevel Referral
                SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmReferralSelect2)
                SubLvlFetchReferral()
                SubLoadDataReferral()
                ' scanning sublevel Clientsupplements
                SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmClientSupplementsSelect2)
                SubLvlFetchClientsupplements()
                SubLoadDataClientsupplements()
                ' scanning sublevel Clientmedicalconditions
                SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
                SetParametersThirdPartyBillableGUIDClient(cmClientMedicalConditionsSelect2)
                SubLvlFetchClientmedicalconditions()
                SubLoadDataClientmedicalconditions()
            End If
        End Sub

        ' sets parameters with table key
        Private Sub SetParametersThirdPartyBillableGUIDClient(ByVal m_Command As ReadWriteCommand)
            ' Same add-once rule as for the main command: a child command gets
            ' @ThirdPartyBillableGUID only if it has no parameters, so repeated scans reuse the
            ' existing slot 0.
            If m_Command.IDbCommand.Parameters.Count = 0 Then
                m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
            End If
            ' The value comes from rowClient, the same source the parent query used, which keeps
            ' parent and child filters equal.
            m_Command.SetParameter(0, rowClient("ThirdPartyBillableGUID"))
        End Sub
#End Region
#Region " FirstName "
        'scan parts
        Private Sub ScanByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Same three query shapes as the ThirdPartyBillableGUID scan; only the filtered column
            ' and parameter differ. The test is a plain equality, so no partial or wildcard name
            ' matching takes place.
            m_WhereString = " WHERE TM1.[FirstName] = @FirstName"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1) & " AND " & CStr(startRow + maxRows)
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID] "
            End If
            ' execute query
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
            ' declare and set parameters
            If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
                ' Name parameters are declared as AnsiString with size 50, so the bound value is
                ' sent as a non-Unicode string of that declared size.
                cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
            End If
            ' The row's FirstName passes through ObjectStringRightTrim before binding. The child
            ' helper below makes the same call, so parent and child queries receive the same text.
            cmClientSelect17.SetParameter(0, ObjectStringRightTrim(rowClient("FirstName")))
            ClientSelect17 = cmClientSelect17.FetchData()
            RcdFound11 = 0
            ' loop
            ScanLoadClient()
            ' end loop
            LoadDataClient(maxRows)
            ' due to the middle function, child sublevels must be filled separately
            If RcdFound11 > 0 Then
                ' scanning sublevel Clientmedications
                SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
                ' Child commands are bound through SetParametersFirstNameClient. It declares
                ' @FirstName exactly as the main command does, so the child filters agree with the
                ' parent's.
                SetParametersFirstNameClient(cmClientMedicationsSelect2)
                SubLvlFetchClientmedications()
                SubLoadDataClientmedications()
                ' scanning sublevel Contacts
                SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmContactsSelect2)
                SubLvlFetchContacts()
                SubLoadDataContacts()
                ' scanning sublevel Address
                SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmAddressSelect2)
                SubLvlFetchAddress()
                SubLoadDataAddress()
                ' scanning sublevel Phone
                SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmPhoneSelect2)
                SubLvlFetchPhone()
                SubLoadDataPhone()
                ' scanning sublevel Email
                SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmEmailSelect2)
                SubLvlFetchEmail()
                SubLoadDataEmail()
                ' scanning sublevel Referral
                SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmReferralSelect2)
                SubLvlFetchReferral()
                SubLoadDataReferral()
                ' scanning sublevel Clientsupplements
                SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmClientSupplementsSelect2)
                SubLvlFetchClientsupplements()
                SubLoadDataClientsupplements()
                ' scanning sublevel Clientmedicalconditions
                SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
                SetParametersFirstNameClient(cmClientMedicalConditionsSelect2)
                SubLvlFetchClientmedicalconditions()
                SubLoadDataClientmedicalconditions()
            End If
        End Sub

        ' sets parameters with table key
        Private Sub SetParametersFirstNameClient(ByVal m_Command As ReadWriteCommand)
            If m_Command.IDbCommand.Parameters.Count = 0 Then
                m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
            End If
            ' Treated exactly like the main query's value at the start of ScanByFirstName, so both
            ' compare against identical text.
            m_Command.SetParameter(0, ObjectStringRightTrim(rowClient("FirstName")))
        End Sub
#End Region
#Region " LastName "
        'scan parts
        Private Sub ScanByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' The LastName scan mirrors the FirstName scan: the same query shapes, AnsiString
            ' parameter of size 50 and ObjectStringRightTrim handling, with only the column and
            ' parameter name changed.
            m_WhereString = " WHERE TM1.[LastName] = @LastName"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1) & " AND " & CStr(startRow + maxRows)
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID] "
            End If
            ' execute query
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
            ' declare and set parameters
            If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
            End If
            ' The value is taken from rowClient when the scan runs, so the caller must set
            ' LastName on that row before calling this scan.
            cmClientSelect17.SetParameter(0, ObjectStringRightTrim(rowClient("LastName")))
            ClientSelect17 = cmClientSelect17.FetchData()
            RcdFound11 = 0
            ' loop
            ScanLoadClient()
            ' end loop
            LoadDataClient(maxRows)
            ' due to the middle function, child sublevels must be filled separately
            If RcdFound11 > 0 Then
                ' scanning sublevel Clientmedications
                SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
                ' Each child command is bound to the same processed LastName, keeping the eight
                ' sublevel loads in step with the parent clients.
                SetParametersLastNameClient(cmClientMedicationsSelect2)
                SubLvlFetchClientmedications()
                SubLoadDataClientmedications()
                ' scanning sublevel Contacts
                SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmContactsSelect2)
                SubLvlFetchContacts()
                SubLoadDataContacts()
                ' scanning sublevel Address
                SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmAddressSelect2)
                SubLvlFetchAddress()
                SubLoadDataAddress()
                ' scanning sublevel Phone
                SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmPhoneSelect2)
                SubLvlFetchPhone()
                SubLoadDataPhone()
                ' scanning sublevel Email
                SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmEmailSelect2)
                SubLvlFetchEmail()
                SubLoadDataEmail()
                ' scanning sublevel Referral
                SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmReferralSelect2)
                SubLvlFetchReferral()
                SubLoadDataReferral()
                ' scanning sublevel Clientsupplements
                SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmClientSupplementsSelect2)
                SubLvlFetchClientsupplements()
                SubLoadDataClientsupplements()
                ' scanning sublevel Clientmedicalconditions
                SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
                SetParametersLastNameClient(cmClientMedicalConditionsSelect2)
                SubLvlFetchClientmedicalconditions()
                SubLoadDataClientmedicalconditions()
            End If
        End Sub

        ' sets parameters with table key
        Private Sub SetParametersLastNameClient(ByVal m_Command As ReadWriteCommand)
            If m_Command.IDbCommand.Parameters.Count = 0 Then
                m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
            End If
            ' Same ObjectStringRightTrim call as in ScanByLastName, so parent and child queries
            ' compare against identical text.
            m_Command.SetParameter(0, ObjectStringRightTrim(rowClient("LastName")))
        End Sub
#End Region
#Region " EthnicityGUID "
        'scan parts
        Private Sub ScanByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' GUID-filtered scan with the same paging and ordering as
            ' ScanByThirdPartyBillableGUID, so startRow and maxRows give the same windows shown
            ' there.
            m_WhereString = " WHERE TM1.[EthnicityGUID] = @EthnicityGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1) & " AND " & CStr(startRow + maxRows)
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID] "
            End If
            ' execute query
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
            ' declare and set parameters
            If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
            End If
            ' EthnicityGUID is bound through SetParameterGuid on a DbType.Guid parameter. The
            ' child helper uses the same call, so parent and children bind the value the same way.
            cmClientSelect17.SetParameterGuid(0, rowClient("EthnicityGUID"))
            ClientSelect17 = cmClientSelect17.FetchData()
            RcdFound11 = 0
            ' loop
            ScanLoadClient()
            ' end loop
            LoadDataClient(maxRows)
            ' due to the middle function, child sublevels must be filled separately
            If RcdFound11 > 0 Then
                ' scanning sublevel Clientmedications
                SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
                ' Every scan runs the sublevels in the same order: medications, contacts, address,
                ' phone, email, referral, supplements, medical conditions. Each child's start,
                ' bind, fetch and load run in sequence before the next child begins.
                SetParametersEthnicityGUIDClient(cmClientMedicationsSelect2)
                SubLvlFetchClientmedications()
                SubLoadDataClientmedications()
                ' scanning sublevel Contacts
                SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmContactsSelect2)
                SubLvlFetchContacts()
                SubLoadDataContacts()
                ' scanning sublevel Address
                SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmAddressSelect2)
                SubLvlFetchAddress()
                SubLoadDataAddress()
                ' scanning sublevel Phone
                SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmPhoneSelect2)
                SubLvlFetchPhone()
                SubLoadDataPhone()
                ' scanning sublevel Email
                SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmEmailSelect2)
                SubLvlFetchEmail()
                SubLoadDataEmail()
                ' scanning sublevel Referral
                SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmReferralSelect2)
                SubLvlFetchReferral()
                SubLoadDataReferral()
                ' scanning sublevel Clientsupplements
                SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmClientSupplementsSelect2)
                SubLvlFetchClientsupplements()
                SubLoadDataClientsupplements()
                ' scanning sublevel Clientmedicalconditions
                SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
                SetParametersEthnicityGUIDClient(cmClientMedicalConditionsSelect2)
                SubLvlFetchClientmedicalconditions()
                SubLoadDataClientmedicalconditions()
            End If
        End Sub

        ' sets parameters with table key
        Private Sub SetParametersEthnicityGUIDClient(ByVal m_Command As ReadWriteCommand)
            If m_Command.IDbCommand.Parameters.Count = 0 Then
                m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
            End If
            ' Binds the current rowClient EthnicityGUID to slot 0 of the child command, through
            ' the same SetParameterGuid call as the parent.
            m_Command.SetParameterGuid(0, rowClient("EthnicityGUID"))
        End Sub
#End Region
#Region " HealthFundGUID "
        'scan parts
        Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' The HealthFundGUID scan is built like the EthnicityGUID one and differs only in
            ' column and parameter name.
            m_WhereString = " WHERE TM1.[HealthFundGUID] = @HealthFundGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString11 & "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1) & " AND " & CStr(startRow + maxRows)
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & " ORDER BY TM1.[ClientGUID] "
            End If
            ' execute query
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
            ' declare and set parameters
            If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            ' As in the other scans, the filter value is read from rowClient when the scan runs,
            ' so the row must already hold the wanted HealthFundGUID.
            cmClientSelect17.SetParameterGuid(0, rowClient("HealthFundGUID"))
            ClientSelect17 = cmClientSelect17.FetchData()
            RcdFound11 = 0
            ' loop
            ScanLoadClient()
            ' end loop
            LoadDataClient(maxRows)
            ' due to the middle function, child sublevels must be filled separately
            If RcdFound11 > 0 Then
                ' scanning sublevel Clientmedications
                SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
                ' Child commands get @HealthFundGUID through the helper below. A command that
                ' already has a parameter keeps it and only receives the new value.
                SetParametersHealthFundGUIDClient(cmClientMedicationsSelect2)
                SubLvlFetchClientmedications()
                SubLoadDataClientmedications()
                ' scanning sublevel Contacts
                SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmContactsSelect2)
                SubLvlFetchContacts()
                SubLoadDataContacts()
                ' scanning sublevel Address
                SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmAddressSelect2)
                SubLvlFetchAddress()
                SubLoadDataAddress()
                ' scanning sublevel Phone
                SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmPhoneSelect2)
                SubLvlFetchPhone()
                SubLoadDataPhone()
                ' scanning sublevel Email
                SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmEmailSelect2)
                SubLvlFetchEmail()
                SubLoadDataEmail()
                ' scanning sublevel Referral
                SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmReferralSelect2)
                SubLvlFetchReferral()
                SubLoadDataReferral()
                ' scanning sublevel Clientsupplements
                SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmClientSupplementsSelect2)
                SubLvlFetchClientsupplements()
                SubLoadDataClientsupplements()
                ' scanning sublevel Clientmedicalconditions
                SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
                SetParametersHealthFundGUIDClient(cmClientMedicalConditionsSelect2)
                SubLvlFetchClientmedicalconditions()
                SubLoadDataClientmedicalconditions()
            End If
        End Sub

        ' sets parameters with table key
        Private Sub SetParametersHealthFundGUIDClient(ByVal m_Command As ReadWriteCommand)
            If m_Command.IDbCommand.Parameters.Count = 0 Then
                m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            ' Uses SetParameterGuid, matching the main HealthFundGUID binding in
            ' ScanByHealthFundGUID.
            m_Command.SetParameterGuid(0, rowClient("HealthFundGUID"))
        End Sub
#End Region

#End Region

    End Class

End Namespace
