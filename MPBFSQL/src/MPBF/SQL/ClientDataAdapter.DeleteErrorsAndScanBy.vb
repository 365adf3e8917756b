' Blocks deletion of a Client that other tables still reference, and loads Client rows filtered by
' one column. CheckDeleteErrorsClient queries twelve dependent tables in a fixed order for any row
' carrying the current client's ClientGUID and throws a table-specific exception at the first hit.
' Each ScanBy method reads its filter value from rowClient, builds a paged or unpaged SELECT on
' Client, and stores the command and reader in shared fields. It then resets RcdFound11 and hands
' off to ScanLoadClient and LoadDataClient. So rowClient must already hold the filter column
' before any of these methods runs, and each scan overwrites scmdbuf, m_WhereString,
' cmClientSelect17 and ClientSelect17 left by the previous one.
Imports System.resources
Namespace MPBF.SQL
Partial Public Class ClientDataAdapter
    Implements System.Data.IDataAdapter, IClientDataAdapter


#Region " Variable Declarations "

#End Region

#Region " Data Set Commands "

#End Region

#Region " Check Errors Functions "
    ''' <summary>
    ''' Checks the tables in this order: Referral, Phone, GeneralLedger, Email, Contacts,
    ''' ClientSupplements, ClientMedications, ClientMedicalConditions, ClientHistory, Appointments,
    ''' AppointmentAlterations, Address. The first table that still holds a row for rowClient's
    ''' ClientGUID raises its own exception, so only that one table is reported and the later tables
    ''' are not queried. If no table matches, the method returns normally and the caller may
    ''' continue the delete.
    ''' </summary>
    Private Sub CheckDeleteErrorsClient()
        ' Each reader and command below is a local used for one check only, so a failing check
        ' leaves nothing open in the shared scan fields.
        Dim ADDRESSrsSelect1 As System.Data.IDataReader
        Dim Appointment_AlterationsrsSelect3 As System.Data.IDataReader
        Dim AppointmentsrsSelect2 As System.Data.IDataReader
        Dim ClientHistoryrsSelect5 As System.Data.IDataReader
        Dim ClientMedicalConditionsrsSelect9 As System.Data.IDataReader
        Dim ClientMedicationsrsSelect8 As System.Data.IDataReader
        Dim ClientSupplementsrsSelect10 As System.Data.IDataReader
        Dim ContactsrsSelect15 As System.Data.IDataReader
        Dim EmailrsSelect14 As System.Data.IDataReader
        Dim GeneralLedgerrsSelect13 As System.Data.IDataReader
        Dim PhonersSelect12 As System.Data.IDataReader
        Dim ReferralrsSelect7 As System.Data.IDataReader
        Dim cm_Check_ADDRESS As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_Appointment_Alterations As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_Appointments As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_ClientHistory As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_ClientMedicalConditions As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_ClientMedications As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_ClientSupplements As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_Contacts As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_Email As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_GeneralLedger As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_Phone As Deklarit.Data.ReadWriteCommand
        Dim cm_Check_Referral As Deklarit.Data.ReadWriteCommand
        ' TOP 1 is enough because only existence matters, not a count. NOLOCK reads without taking
        ' shared locks, so uncommitted rows written by other sessions can also block the delete.
        cm_Check_Referral = connDefault.GetCommand("SELECT TOP 1 [ReferralGUID] FROM [Referral] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        ' The parameter is added only when the command has none, so a command returned by
        ' GetCommand that already carries @ClientGUID is not given a second parameter.
        If cm_Check_Referral.IDbCommand.Parameters.Count = 0 Then
            cm_Check_Referral.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        ' Index 0 is the single @ClientGUID parameter; the value is read afresh from rowClient for
        ' every check.
        cm_Check_Referral.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ReferralrsSelect7 = cm_Check_Referral.FetchData
        ' HasMoreRows after FetchData means at least one dependent row exists for this client.
        If cm_Check_Referral.HasMoreRows Then
            ' The reader is closed before the throw so that no open reader is left on connDefault
            ' when the exception unwinds.
            ReferralrsSelect7.Close()
            ' The "del" resource string is formatted with the table name as its argument, and the
            ' exception type tells the caller which table blocked the delete.
            Throw New ClientDataAdapter.ReferralInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referral"))
        End If
        ' The reader is closed on the no-match path as well, before the next command runs on the
        ' same connection.
        ReferralrsSelect7.Close()
        cm_Check_Phone = connDefault.GetCommand("SELECT TOP 1 [PhoneGUID] FROM [Phone] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_Phone.IDbCommand.Parameters.Count = 0 Then
            cm_Check_Phone.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_Phone.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        PhonersSelect12 = cm_Check_Phone.FetchData
        If cm_Check_Phone.HasMoreRows Then
            PhonersSelect12.Close()
            Throw New ClientDataAdapter.PhoneInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Phone"))
        End If
        PhonersSelect12.Close()
        ' The probe selects GLGUID, the key column of GeneralLedger; the filter column is still
        ' ClientGUID.
        cm_Check_GeneralLedger = connDefault.GetCommand("SELECT TOP 1 [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_GeneralLedger.IDbCommand.Parameters.Count = 0 Then
            cm_Check_GeneralLedger.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_GeneralLedger.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        GeneralLedgerrsSelect13 = cm_Check_GeneralLedger.FetchData
        If cm_Check_GeneralLedger.HasMoreRows Then
            GeneralLedgerrsSelect13.Close()
            Throw New ClientDataAdapter.GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
        End If
        GeneralLedgerrsSelect13.Close()
        cm_Check_Email = connDefault.GetCommand("SELECT TOP 1 [EmailGUID] FROM [Email] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_Email.IDbCommand.Parameters.Count = 0 Then
            cm_Check_Email.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_Email.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        EmailrsSelect14 = cm_Check_Email.FetchData
        If cm_Check_Email.HasMoreRows Then
            EmailrsSelect14.Close()
            Throw New ClientDataAdapter.EmailInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Email"))
        End If
        EmailrsSelect14.Close()
        ' Contacts selects ContactGUID, so the selected column name does not always follow the
        ' table name.
        cm_Check_Contacts = connDefault.GetCommand("SELECT TOP 1 [ContactGUID] FROM [Contacts] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_Contacts.IDbCommand.Parameters.Count = 0 Then
            cm_Check_Contacts.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_Contacts.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ContactsrsSelect15 = cm_Check_Contacts.FetchData
        If cm_Check_Contacts.HasMoreRows Then
            ContactsrsSelect15.Close()
            Throw New ClientDataAdapter.ContactsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Contacts"))
        End If
        ContactsrsSelect15.Close()
        cm_Check_ClientSupplements = connDefault.GetCommand("SELECT TOP 1 [ClientSupplementGUID] FROM [ClientSupplements] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_ClientSupplements.IDbCommand.Parameters.Count = 0 Then
            cm_Check_ClientSupplements.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_ClientSupplements.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ClientSupplementsrsSelect10 = cm_Check_ClientSupplements.FetchData
        If cm_Check_ClientSupplements.HasMoreRows Then
            ClientSupplementsrsSelect10.Close()
            Throw New ClientDataAdapter.ClientSupplementsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientSupplements"))
        End If
        ClientSupplementsrsSelect10.Close()
        cm_Check_ClientMedications = connDefault.GetCommand("SELECT TOP 1 [ClientMedicationGUID] FROM [ClientMedications] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_ClientMedications.IDbCommand.Parameters.Count = 0 Then
            cm_Check_ClientMedications.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_ClientMedications.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ClientMedicationsrsSelect8 = cm_Check_ClientMedications.FetchData
        If cm_Check_ClientMedications.HasMoreRows Then
            ClientMedicationsrsSelect8.Close()
            Throw New ClientDataAdapter.ClientMedicationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedications"))
        End If
        ClientMedicationsrsSelect8.Close()
        ' The pattern is unchanged here: probe with TOP 1, close the reader, throw only when a row
        ' exists.
        cm_Check_ClientMedicalConditions = connDefault.GetCommand("SELECT TOP 1 [ClientMedicalConditionGUID] FROM [ClientMedicalConditions] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_ClientMedicalConditions.IDbCommand.Parameters.Count = 0 Then
            cm_Check_ClientMedicalConditions.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_ClientMedicalConditions.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ClientMedicalConditionsrsSelect9 = cm_Check_ClientMedicalConditions.FetchData
        If cm_Check_ClientMedicalConditions.HasMoreRows Then
            ClientMedicalConditionsrsSelect9.Close()
            Throw New ClientDataAdapter.ClientMedicalConditionsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedicalConditions"))
        End If
        ClientMedicalConditionsrsSelect9.Close()
        cm_Check_ClientHistory = connDefault.GetCommand("SELECT TOP 1 [ClientHistoryGUID] FROM [ClientHistory] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_ClientHistory.IDbCommand.Parameters.Count = 0 Then
            cm_Check_ClientHistory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_ClientHistory.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ClientHistoryrsSelect5 = cm_Check_ClientHistory.FetchData
        If cm_Check_ClientHistory.HasMoreRows Then
            ClientHistoryrsSelect5.Close()
            Throw New ClientDataAdapter.ClientHistoryInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientHistory"))
        End If
        ClientHistoryrsSelect5.Close()
        ' Appointments is checked before AppointmentAlterations, so a client with both kinds of
        ' row gets the Appointments exception.
        cm_Check_Appointments = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_Appointments.IDbCommand.Parameters.Count = 0 Then
            cm_Check_Appointments.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_Appointments.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        AppointmentsrsSelect2 = cm_Check_Appointments.FetchData
        If cm_Check_Appointments.HasMoreRows Then
            AppointmentsrsSelect2.Close()
            Throw New ClientDataAdapter.AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
        End If
        AppointmentsrsSelect2.Close()
        ' This table's key is AppointmentAlterationID rather than a GUID-named column, but the
        ' ClientGUID filter is bound the same way.
        cm_Check_Appointment_Alterations = connDefault.GetCommand("SELECT TOP 1 [AppointmentAlterationID] FROM [AppointmentAlterations] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_Appointment_Alterations.IDbCommand.Parameters.Count = 0 Then
            cm_Check_Appointment_Alterations.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_Appointment_Alterations.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        Appointment_AlterationsrsSelect3 = cm_Check_Appointment_Alterations.FetchData
        If cm_Check_Appointment_Alterations.HasMoreRows Then
            Appointment_AlterationsrsSelect3.Close()
            ' The table name passed to the message is "Appointment Alterations" with a space,
            ' unlike the table name in the SQL.
            Throw New ClientDataAdapter.AppointmentAlterationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointment Alterations"))
        End If
        Appointment_AlterationsrsSelect3.Close()
        ' Address is the last check; reaching the final Close means none of the twelve tables
        ' referenced the client.
        cm_Check_ADDRESS = connDefault.GetCommand("SELECT TOP 1 [AddressGUID] FROM [Address] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cm_Check_ADDRESS.IDbCommand.Parameters.Count = 0 Then
            cm_Check_ADDRESS.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        cm_Check_ADDRESS.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ADDRESSrsSelect1 = cm_Check_ADDRESS.FetchData
        If cm_Check_ADDRESS.HasMoreRows Then
            ADDRESSrsSelect1.Close()
            Throw New ClientDataAdapter.AddressInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Address"))
        End If
        ADDRESSrsSelect1.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Clears IsModified to 0 once work on the Client level ends, so later code sees the row as
    ''' unmodified.
    ''' </summary>
    Private Sub EndLevelClient()
        IsModified = 0

    End Sub
#Region " ScanBy Section "
    ''' <summary>
    ''' Paging is decided from maxRows and startRow. With startRow 0 and maxRows 10 the query is TOP
    ''' 10. With startRow 20 and maxRows 10 the ROW_NUMBER subquery keeps DK_PAGENUM between 21 and
    ''' 30. With maxRows -1 every matching row is selected. With maxRows 0 the query returns
    ''' nothing: TOP 0, or a BETWEEN whose upper bound (startRow) is below its lower bound (startRow
    ''' + 1).
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The WHERE clause is kept in the m_WhereString field and spliced unchanged into whichever
        ' of the three query shapes is chosen below.
        m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                ' The first page uses TOP with ORDER BY ClientGUID, which avoids the ROW_NUMBER
                ' subquery.
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                ' ROW_NUMBER is ordered by ClientGUID, the same order as the TOP branch, so row
                ' numbers count from 1 in a consistent order. startRow is zero-based, which is why
                ' the lower bound is startRow + 1.
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            ' A negative maxRows selects all matching rows in ClientGUID order, and startRow is
            ' ignored.
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        ' The command goes into the shared field cmClientSelect17 rather than a local, so it stays
        ' reachable after this method returns.
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, matching the guard used in the
        ' delete checks.
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        ' The filter value comes from rowClient, so the caller must set ClientGUID on that row
        ' before scanning.
        cmClientSelect17.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        ' The open reader is left in ClientSelect17 for ScanLoadClient and LoadDataClient to
        ' consume.
        ClientSelect17 = cmClientSelect17.FetchData()
        ' RcdFound11 is reset to 0 before ScanLoadClient runs, so a count from an earlier scan
        ' does not carry over.
        RcdFound11 = 0
        ScanLoadClient()
        ' LoadDataClient receives the same maxRows used to build the query.
        LoadDataClient(maxRows)
    End Sub

    ''' <summary>
    ''' Filters by MaritalStatusGUID, but results are still ordered and paged by ClientGUID.
    ''' </summary>
    Private Sub ScanByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[MaritalStatusGUID] = @MaritalStatusGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", System.Data.DbType.Guid))
        End If
        ' The GUID is bound from rowClient's MaritalStatusGUID column with SetParameterGuid.
        cmClientSelect17.SetParameterGuid(0, rowClient.Item("MaritalStatusGUID"))
        ClientSelect17 = cmClientSelect17.FetchData()
        RcdFound11 = 0
        ScanLoadClient()
        LoadDataClient(maxRows)
    End Sub

    ''' <summary>
    ''' Filters by BenefitTypeGUID with the same three query shapes and the same ClientGUID
    ''' ordering.
    ''' </summary>
    Private Sub ScanByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[BenefitTypeGUID] = @BenefitTypeGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", System.Data.DbType.Guid))
        End If
        ' This binding uses SetParameter rather than SetParameterGuid, although the parameter is
        ' declared as DbType.Guid.
        cmClientSelect17.SetParameter(0, rowClient.Item("BenefitTypeGUID"))
        ClientSelect17 = cmClientSelect17.FetchData()
        RcdFound11 = 0
        ScanLoadClient()
        LoadDataClient(maxRows)
    End Sub

    ''' <summary>
    ''' Filters by ThirdPartyBillableGUID with the same paging rules as ScanByClientGUID.
    ''' </summary>
    Private Sub ScanByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ThirdPartyBillableGUID] = @ThirdPartyBillableGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", System.Data.DbType.Guid))
        End If
        ' As in ScanByBenefitTypeGUID, the value is bound through SetParameter onto a Guid-typed
        ' parameter.
        cmClientSelect17.SetParameter(0, rowClient.Item("ThirdPartyBillableGUID"))
        ClientSelect17 = cmClientSelect17.FetchData()
        RcdFound11 = 0
        ScanLoadClient()
        LoadDataClient(maxRows)
    End Sub

    ''' <summary>
    ''' Filters by exact FirstName equality; rows come back in ClientGUID order, not name order.
    ''' </summary>
    Private Sub ScanByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[FirstName] = @FirstName"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            ' The parameter is declared as an AnsiString of size 50.
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", System.Data.DbType.AnsiString, 50))
        End If
        ' Trailing spaces are removed from rowClient's FirstName with ObjectStringRightTrim before
        ' the value is bound.
        cmClientSelect17.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("FirstName")))
        ClientSelect17 = cmClientSelect17.FetchData()
        RcdFound11 = 0
        ScanLoadClient()
        LoadDataClient(maxRows)
    End Sub

    ''' <summary>
    ''' Filters by exact LastName equality, paged and ordered by ClientGUID like the other scans.
    ''' </summary>
    Private Sub ScanByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[LastName] = @LastName"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            ' The parameter is declared as an AnsiString of size 50, the same as FirstName.
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", System.Data.DbType.AnsiString, 50))
        End If
        ' Trailing spaces are removed from LastName with ObjectStringRightTrim before the value is
        ' bound.
        cmClientSelect17.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("LastName")))
        ClientSelect17 = cmClientSelect17.FetchData()
        RcdFound11 = 0
        ScanLoadClient()
        LoadDataClient(maxRows)
    End Sub


    ''' <summary>
    ''' Filters by EthnicityGUID with the same paging rules as the other scans.
    ''' </summary>
    Private Sub ScanByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[EthnicityGUID] = @EthnicityGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 + "  FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM   FROM [Client] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString11 + " FROM [Client] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientGUID] "
        End If
        cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
        If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
            cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", System.Data.DbType.Guid))
        End If
        ' Binds EthnicityGUID with SetParameterGuid, as the ClientGUID and MaritalStatusGUID scans
        ' do.
        cmClientSelect17.SetParameterGuid(0, rowClient.Item("EthnicityGUID"))
        ClientSelect17 = cmClientSelect17.FetchData()
        RcdFound11 = 0
        ScanLoadClient()
        ' Loading is handed off to ScanLoadClient and LoadDataClient, the same as at the end of
        ' every scan.
        LoadDataClient(maxRows)
    End Sub


#End Region

End Class


End Namespace
