' Guards Client deletes against dependent rows and runs the filtered scans that read Client
' records through SQL Server Compact. CheckDeleteErrorsClient checks child tables one at a time
' for rows carrying the current client's ClientGUID, and stops with a table-specific exception at
' the first table that has any. Each ScanBy method sets m_WhereString to a one-column equality
' filter and builds a SELECT over m_SelectString11, ordered by ClientGUID. It binds the filter
' value from rowClient, keeps the command and reader in cmClientSelect16 and ClientSelect16,
' clears RcdFound11 and hands off to ScanLoadClient. ScanNextClient and SkipNextClient advance
' that same reader, so a ScanBy method or ScanStartClient must run first.
Option Strict Off
Imports Deklarit.Utils.StringUtil
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources
Imports vellaLix.MPBF

Namespace MPBF.SQLCE
Partial Public Class ClientDataAdapter
    Implements System.Data.IDataAdapter,IClientDataAdapter
    ''' <summary>
    ''' Runs one existence query for each of twelve child tables, in a fixed order, against the
    ''' ClientGUID of rowClient. The first table with a match decides the exception. For example, a
    ''' client that has both phones and addresses gets PhoneInvalidDeleteException, because the
    ''' Phone check runs before the Address check. It returns normally only when every query finds
    ''' nothing, so rowClient must already hold the client being deleted.
    ''' </summary>
    Private Sub CheckDeleteErrorsClient()

        ' One command variable serves all twelve checks; each check replaces it with a fresh
        ' command from connDefault.
        Dim _Comm_chk_del As ReadWriteCommand
        Dim _rdr As IDataReader

        ' Only whether a row exists matters here; the selected key column is never read.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [ReferralGUID] FROM [Referral] WHERE [ClientGUID] = ? ", False)
        ' The guard stops a second parameter being added to a command that already has one. The
        ' single ? placeholder is then bound by position 0.
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' The key comes from the ClientGUID column of rowClient and is bound as a GUID parameter.
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        ' HasMoreRows tells whether FetchData found at least one row. The reader is closed in both
        ' branches, and before the throw, so that no check leaves an open reader behind.
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            ' The message is the "del" resource string formatted with the table name as its
            ' argument. Each child table has its own exception type, so callers can tell which
            ' dependency blocked the delete.
            Throw New ReferralInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referral"))
        Else
            _rdr.Close()
        End If

        ' Phone rows are checked only after the Referral check has passed; the same pattern
        ' repeats for each table below.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [PhoneGUID] FROM [Phone] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New PhoneInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Phone"))
        Else
            _rdr.Close()
        End If

        ' GeneralLedger rows are keyed by GLGUID, but the filter is still the client's ClientGUID.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
        Else
            _rdr.Close()
        End If

        ' Email check: any email row for the client blocks the delete.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [EmailGUID] FROM [Email] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New EmailInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Email"))
        Else
            _rdr.Close()
        End If

        ' The table is named Contacts (plural), and its name appears in both the SQL and the
        ' message argument.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [ContactGUID] FROM [Contacts] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New ContactsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Contacts"))
        Else
            _rdr.Close()
        End If

        ' ClientSupplements check, using the same position-0 GUID binding as the checks above.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [ClientSupplementGUID] FROM [ClientSupplements] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New ClientSupplementsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientSupplements"))
        Else
            _rdr.Close()
        End If

        ' ClientMedications check; reached only when the supplements query returned no row.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [ClientMedicationGUID] FROM [ClientMedications] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New ClientMedicationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedications"))
        Else
            _rdr.Close()
        End If

        ' ClientMedicalConditions check, with the same open, test and close sequence.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [ClientMedicalConditionGUID] FROM [ClientMedicalConditions] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New ClientMedicalConditionsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedicalConditions"))
        Else
            _rdr.Close()
        End If

        ' ClientHistory check; a single history row is enough to refuse the delete.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [ClientHistoryGUID] FROM [ClientHistory] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New ClientHistoryInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientHistory"))
        Else
            _rdr.Close()
        End If

        ' Appointments check, done before the alterations table.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
        Else
            _rdr.Close()
        End If

        ' AppointmentAlterations uses an integer-style ID column as its key, but it is still found
        ' through ClientGUID.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [AppointmentAlterationID] FROM [AppointmentAlterations] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            ' The message argument here is "Appointment Alterations" with a space, unlike the
            ' table name in the query.
            Throw New AppointmentAlterationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointment Alterations"))
        Else
            _rdr.Close()
        End If

        ' Address is checked last, so its exception appears only when all eleven earlier tables
        ' had no rows for the client.
        _Comm_chk_del = connDefault.GetNewCommand("SELECT [AddressGUID] FROM [Address] WHERE [ClientGUID] = ? ", False)
        If _Comm_chk_del.IDbCommand.Parameters.Count = 0 Then
            _Comm_chk_del.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(_Comm_chk_del, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        _rdr = _Comm_chk_del.FetchData()
        If DirectCast(_Comm_chk_del, Command).HasMoreRows() Then
            _rdr.Close()
            Throw New AddressInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Address"))
        Else
            _rdr.Close()
        End If

    End Sub
    ''' <summary>
    ''' Clears IsModified to 0 once work on the Client level is finished.
    ''' </summary>
    Private Sub EndLevelClient()

        Me.IsModified = 0

    End Sub
    ''' <summary>
    ''' Reads the Client row whose ClientGUID equals the one in rowClient. The result is at most the
    ''' rows sharing that key, ordered by ClientGUID.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        ' m_WhereString is kept on the instance rather than in a local, so the filter of the
        ' current scan stays available after this method returns.
        Me.m_WhereString = " WHERE TM1.[ClientGUID] = ?"
        ' The SQL comes out as "SELECT <columns>  FROM [Client] TM1 WHERE TM1.[ClientGUID] = ?
        ' ORDER BY TM1.[ClientGUID] ". Ordering by ClientGUID fixes the sequence in which
        ' ScanNextClient walks the rows.
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        ' cmClientSelect16 is replaced on every scan, so any earlier scan's command is dropped
        ' here.
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' The parameter value is taken from rowClient, so the caller must fill in ClientGUID there
        ' before scanning.
        DirectCast(Me.cmClientSelect16, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("ClientGUID"))
        ' The open reader is stored in ClientSelect16; ScanNextClient and SkipNextClient read from
        ' it later.
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        ' RcdFound11 is cleared so that a found flag from an earlier scan cannot carry into
        ' ScanLoadClient.
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Matches every client with the MaritalStatusGUID held in rowClient, so it can return many
    ''' rows, ordered by ClientGUID.
    ''' </summary>
    Private Sub ScanByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[MaritalStatusGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Bound as a GUID through SetParameterGuid, the same way as the ClientGUID scan.
        DirectCast(Me.cmClientSelect16, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("MaritalStatusGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by BenefitTypeGUID taken from rowClient.
    ''' </summary>
    Private Sub ScanByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[BenefitTypeGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        ' This value goes through SetParameter, which passes the column value as an object to a
        ' parameter typed UniqueIdentifier.
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("BenefitTypeGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by ThirdPartyBillableGUID taken from rowClient.
    ''' </summary>
    Private Sub ScanByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[ThirdPartyBillableGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Bound through SetParameter, like the BenefitTypeGUID scan.
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("ThirdPartyBillableGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Exact-match scan on FirstName. It can return several clients who share a name, ordered by
    ''' ClientGUID.
    ''' </summary>
    Private Sub ScanByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[FirstName] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is declared as NVarChar with size 50.
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
        End If
        ' The stored name goes through ObjectStringRightTrim before it is bound as the comparison
        ' value.
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, ObjectStringRightTrim(DirectCast(Me.rowClient, DataRow)("FirstName")))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Exact-match scan on LastName, built the same way as the FirstName scan.
    ''' </summary>
    Private Sub ScanByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[LastName] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
        End If
        ' The last name from rowClient goes through ObjectStringRightTrim before binding.
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, ObjectStringRightTrim(DirectCast(Me.rowClient, DataRow)("LastName")))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by EthnicityGUID, bound with SetParameterGuid.
    ''' </summary>
    Private Sub ScanByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[EthnicityGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("EthnicityGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by HealthFundGUID taken from rowClient.
    ''' </summary>
    Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[HealthFundGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("HealthFundGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by PreferredPaymentTypeGUID; the value is bound through SetParameter.
    ''' </summary>
    Private Sub ScanByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[PreferredPaymentTypeGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("PreferredPaymentTypeGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by OccupationGUID, bound with SetParameterGuid.
    ''' </summary>
    Private Sub ScanByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[OccupationGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameterGuid(0, DirectCast(Me.rowClient, DataRow)("OccupationGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by ClientTitleGUID; the value is bound through SetParameter.
    ''' </summary>
    Private Sub ScanByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[ClientTitleGUID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("ClientTitleGUID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by ClientEntryTypeID, using an Int parameter instead of a GUID.
    ''' </summary>
    Private Sub ScanByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[ClientEntryTypeID] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("ClientEntryTypeID"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by the integer ClientCreatedBy value from rowClient.
    ''' </summary>
    Private Sub ScanByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[ClientCreatedBy] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("ClientCreatedBy"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Filters clients by the integer ClientLastUpdatedBy value from rowClient.
    ''' </summary>
    Private Sub ScanByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = " WHERE TM1.[ClientLastUpdatedBy] = ?"
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        If Me.cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
        End If
        DirectCast(Me.cmClientSelect16, Command).SetParameter(0, DirectCast(Me.rowClient, DataRow)("ClientLastUpdatedBy"))
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Unfiltered scan: m_WhereString is set to empty, so the query reads every Client row in
    ''' ClientGUID order.
    ''' </summary>
    Private Sub ScanStartClient(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim _strSQL As String

        Me.m_WhereString = ""
        _strSQL = "SELECT " & Me.m_SelectString11 & "  FROM [Client] TM1" & Me.m_WhereString & "  ORDER BY TM1.[ClientGUID] "
        ' The SQL has no placeholder, so no parameter is added or bound.
        Me.cmClientSelect16 = connDefault.GetNewCommand(_strSQL, False)
        Me.ClientSelect16 = Me.cmClientSelect16.FetchData()
        Me.RcdFound11 = 0

        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Moves to the next row of the open scan and loads it. It depends on ClientSelect16 and
    ''' cmClientSelect16 set by an earlier scan method.
    ''' </summary>
    Private Sub ScanNextClient()

        ' The result of Read is written into HasMoreRows. After the last row this becomes False,
        ' which is what ScanLoadClient sees.
        DirectCast(Me.cmClientSelect16, Command).HasMoreRows = Me.ClientSelect16.Read()
        Me.RcdFound11 = 0
        ScanLoadClient()

    End Sub
    ''' <summary>
    ''' Moves past one row without loading it, and records the outcome only in RcdFound11.
    ''' </summary>
    Private Sub SkipNextClient()

        ' Read returns False once the reader is past its last row.
        DirectCast(Me.cmClientSelect16, Command).HasMoreRows = Me.ClientSelect16.Read()
        Me.RcdFound11 = 0
        ' RcdFound11 becomes 1 only when a row was actually read. For example, with one row left,
        ' the first call sets it to 1 and the next call leaves it at 0.
        If DirectCast(Me.cmClientSelect16, Command).HasMoreRows Then
            Me.RcdFound11 = 1
        End If

    End Sub
End Class
End Namespace
