' Reads and writes the Referral, Email and Phone child rows of a client in the ClientDetails
' dataset, one current row per table (rowReferral, rowEmail, rowPhone). Scans run in a fixed
' order: a SubLvlScanStart method builds the SELECT, the matching SubLvlFetch creates a blank row,
' opens the reader and loads the first record, ScanNext loads each further record and ScanEnd
' closes the reader. Each load sets a RcdFound flag (1 when a record was copied, else 0) and
' resets Gx_mode to Select. For Email and Phone, ReadRow captures the original key values and mode
' from the row state before an insert, update or delete runs. Each write validates the row, raises
' an Updating event, executes parameterised SQL, logs the change and raises an Updated event.
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Globalization
Imports System.Resources
Imports System.Text

Namespace MPBF.SQL
Partial Public Class ClientDetailsDataAdapter
	Implements IDataAdapter
	Implements IClientDetailsDataAdapter

#Region "Table Referral"
    ''' <summary>
    ''' Builds the Referral query for a page of clients, not of referrals: all referrals of each
    ''' selected client come back, newest ReferralDate first. sCondition is pasted as it stands
    ''' after the Client table aliased TM1, so it must be a complete clause on TM1 or empty for no
    ''' filter. A negative maxRows disables paging.
    ''' </summary>
    Private Sub SubLvlScanStartReferral(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""

        If maxRows >= 0 Then
            ' The first page uses TOP n directly. Later pages number clients by ClientGUID and
            ' keep a window, e.g. startRow 20 and maxRows 10 keeps row numbers 21 to 30.
            If startRow = 0 Then
                m_WhereString = sCondition
                m_SubSelTopString60 = "(SELECT TOP " + maxRows.ToString + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ReferralGUID], T1.[ReferralDetails], T1.[ReferralDate], T1.[ReferralDurationMonths], T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T1.[InsuranceTypeID], T1.[ReferrerGUID], T1.[ReferralReasonGUID] FROM ([Referral] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString60 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ReferralDate] DESC"
            Else
                m_WhereString = sCondition
                m_SubSelTopString60 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString + ")"

                scmdbuf = "SELECT T1.[ClientGUID], T1.[ReferralGUID], T1.[ReferralDetails], T1.[ReferralDate], T1.[ReferralDurationMonths], T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T1.[InsuranceTypeID], T1.[ReferrerGUID], T1.[ReferralReasonGUID] FROM ([Referral] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString60 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ReferralDate] DESC"
            End If
        Else
            ' Unpaged form: joins Client straight in and places the condition after the join, so
            ' it filters the joined rows instead of a subquery.
            m_WhereString = sCondition
            m_SubSelTopString60 = "[Client]"
            scmdbuf = "SELECT T1.[ClientGUID], T1.[ReferralGUID], T1.[ReferralDetails], T1.[ReferralDate], T1.[ReferralDurationMonths], T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T1.[InsuranceTypeID], T1.[ReferrerGUID], T1.[ReferralReasonGUID] FROM ([Referral] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString60 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " ORDER BY T1.[ReferralDate] DESC "
        End If
        ' Only prepares the command; SubLvlFetchReferral opens it.
        cmReferralSelect2 = connDefault.GetCommand(scmdbuf)

    End Sub

    Private Sub SubLvlFetchReferral()

		' A fresh row is created before reading, so each scan fills its own row object.
		CreateNewRowReferral()
        ReferralSelect2 = cmReferralSelect2.FetchData()
        ' The flag is cleared first and ScanLoadReferral sets it back to 1 only when a record is
        ' present.
        RcdFound60 = 0
        ScanLoadReferral()

    End Sub

    Private Sub ScanNextReferral()

        ' Advancing the reader sets HasMoreRows, which ScanLoadReferral checks before copying any
        ' column.
        cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
        RcdFound60 = 0
        ScanLoadReferral()

    End Sub

	''' <summary>
	''' Advances past one record without copying it into rowReferral; RcdFound60 still reports
	''' whether a record was there.
	''' </summary>
	Private Sub SkipNextReferral()

		cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
		RcdFound60 = 0
		If cmReferralSelect2.HasMoreRows Then
			RcdFound60 = 1
		End If

	End Sub

    Private Sub ScanLoadReferral()

        ' The mode is reset to Select even when no record remains.
        Gx_mode = StatementType.Select
        If Not cmReferralSelect2.HasMoreRows Then Exit Sub

        RcdFound60 = 1
        ' Ordinals 0 to 13 follow the column order of the SELECT built in SubLvlScanStartReferral;
        ' a column added or moved there must be renumbered here.
        rowReferral("ClientGUID") = dsDefault.Db.GetGuidNE(ReferralSelect2, 0)
        rowReferral("ReferralGUID") = dsDefault.Db.GetGuidNE(ReferralSelect2, 1)
        rowReferral("ReferralDetails") = dsDefault.Db.GetString(ReferralSelect2, 2)
        rowReferral("ReferralDate") = dsDefault.Db.GetDateTime(ReferralSelect2, 3)
        rowReferral("ReferralDurationMonths") = dsDefault.Db.GetInt32(ReferralSelect2, 4)
        rowReferral("ReferralDurationNoOfVisits") = dsDefault.Db.GetInt32(ReferralSelect2, 5)
        rowReferral("IsCurrentReferral") = dsDefault.Db.GetBoolean(ReferralSelect2, 6)
        rowReferral("EAPReferralNumber") = dsDefault.Db.GetString(ReferralSelect2, 7)
        rowReferral("EAPReferralQtyUsed") = dsDefault.Db.GetInt32(ReferralSelect2, 8)
        rowReferral("ReferralATAPSNo") = dsDefault.Db.GetString(ReferralSelect2, 9)
        rowReferral("ReferralOrderNo") = dsDefault.Db.GetString(ReferralSelect2, 10)
        rowReferral("InsuranceTypeID") = dsDefault.Db.GetInt32(ReferralSelect2, 11)
        rowReferral("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferralSelect2, 12)
        rowReferral("ReferralReasonGUID") = dsDefault.Db.GetGuidNE(ReferralSelect2, 13)

    End Sub
    Private Sub ScanEndReferral()

        ReferralSelect2.Close()

    End Sub

    Private Sub AfterConfirmReferral()

        ' Raises the Updating event with the current row and whatever mode Gx_mode holds at this
        ' point.
        OnReferralUpdating(New ReferralEventArgs(rowReferral, Gx_mode))

    End Sub

    Private Sub AddRowReferral()

        ClientDetailsSet.Referral.AddReferralRow(rowReferral)

    End Sub

#End Region
#Region "Table Email"
    Private Sub LoadRowEmail()
        AddRowEmail()
    End Sub


    Private Sub ReadRowEmail()

        ' Mode comes from the row state, so an Added row leads to insert, Modified to update and
        ' Deleted to delete.
        Gx_mode = Mode.FromRowState(rowEmail.RowState)

        ' Rows loaded from the database carry an Original version holding the stored key values;
        ' an Added row has none, so its current values stand in as originals.
        If rowEmail.RowState <> DataRowState.Added Then
            m__ClientGUIDOriginal = rowEmail("ClientGUID", DataRowVersion.Original)
            m__PrimaryEmailOriginal = rowEmail("PrimaryEmail", DataRowVersion.Original)
            m__EmailAddressOriginal = rowEmail("EmailAddress", DataRowVersion.Original)

        Else
            m__ClientGUIDOriginal = rowEmail("ClientGUID")
            m__PrimaryEmailOriginal = rowEmail("PrimaryEmail")
            m__EmailAddressOriginal = rowEmail("EmailAddress")
        End If

        ' A deleted DataRow cannot be read through its current version, so a clone built from its
        ' original values replaces rowEmail for the delete that follows.
        _Gxremove144 = rowEmail.RowState = DataRowState.Deleted
        If _Gxremove144 Then
            rowEmail = CType(DataSetUtil.CloneOriginalDataRow(rowEmail), ClientDetailsDataSet.EmailRow)
        End If


    End Sub
    Private Sub CheckExtendedTableEmail()
        ' The address format is tested before the GUID checks, so a row with both a bad address
        ' and an empty GUID reports the address error.
        If Not StringUtil.RegExMatch(rowEmail.EmailAddress, "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*") Then
            Throw New EmailAddressInvalidValue("Invalid Email Address Value")
        End If

        ' An empty GUID counts as missing; the resource message "notnullempty" is formatted with
        ' the field name.
        If Guid.Empty.Equals(rowEmail.ClientGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
        If Guid.Empty.Equals(rowEmail.EmailGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Email GUID"))
        End If
        If rowEmail.EmailAddress.Length = 0 Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Email Address"))
        End If

    End Sub

    Private Sub InsertEmail()

        CheckExtendedTableEmail()
        AfterConfirmEmail()
        ' Validation and the Updating event both run before any SQL, so a handler sees the row
        ' before it is written.
        Dim cmd As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Email] ([ClientGUID], [EmailGUID], [PrimaryEmail], [EmailAddress]) VALUES (@ClientGUID, @EmailGUID, @PrimaryEmail, @EmailAddress)")
        ' Parameters are added only when the command has none, so a command returned with its
        ' parameters already set is reused as is. The ordinal positions used by the SetParameter
        ' calls below must match this Add order.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrimaryEmail", DbType.Boolean))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EmailAddress", DbType.AnsiString, 50))
        End If
        ' With DuplicateKey in the mask, a key clash is reported through DupKey instead of failing
        ' the statement, and is turned into EmailDuplicateKeyException below.
        cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.DuplicateKey
        cmd.SetParameterGuid(0, rowEmail("ClientGUID"))
        cmd.SetParameterGuid(1, rowEmail("EmailGUID"))
        cmd.SetParameter(2, rowEmail("PrimaryEmail"))
        cmd.SetParameterString(3, rowEmail("EmailAddress"))
        cmd.ExecuteStmt()

        If cmd.DupKey = True Then
            Throw New EmailDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' Logging and the Updated event happen only after the insert succeeded without a duplicate
        ' key.
        Logger.Log("Email", "I", rowEmail)
        OnEmailUpdated(New EmailEventArgs(rowEmail, StatementType.Insert))

    End Sub

    Private Sub UpdateEmail()

        CheckExtendedTableEmail()
        AfterConfirmEmail()
        ' The row is located by EmailGUID alone, so ClientGUID can be moved to another client by
        ' an update.
        Dim cmd As ReadWriteCommand = connDefault.GetCommand("UPDATE [Email] SET [ClientGUID]=@ClientGUID, [PrimaryEmail]=@PrimaryEmail, [EmailAddress]=@EmailAddress " & " WHERE [EmailGUID] = @EmailGUID")
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrimaryEmail", DbType.Boolean))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EmailAddress", DbType.AnsiString, 50))
            ' @EmailGUID is added last, so it is ordinal 3 in the SetParameterGuid call below.
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
        End If
        cmd.SetParameterGuid(0, rowEmail("ClientGUID"))
        cmd.SetParameter(1, rowEmail("PrimaryEmail"))
        cmd.SetParameterString(2, rowEmail("EmailAddress"))
        cmd.SetParameterGuid(3, rowEmail("EmailGUID"))
        cmd.ExecuteStmt()
        Logger.Log("Email", "U", rowEmail)
        OnEmailUpdated(New EmailEventArgs(rowEmail, StatementType.Update))

    End Sub

    Private Sub DeleteEmail()

        Gx_mode = StatementType.Delete
        AfterConfirmEmail()
        ' Deletes by EmailGUID only, taken from the row ReadRowEmail cloned from original values
        ' when the row was marked deleted.
        Dim cmd As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Email] " & " WHERE [EmailGUID] = @EmailGUID")
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
        End If
        ' With NotFound in the mask, a row already gone from the table is reported through the
        ' command instead of failing the delete.
        cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.NotFound

        cmd.SetParameterGuid(0, rowEmail("EmailGUID"))
        cmd.ExecuteStmt()
        Logger.Log("Email", "D", rowEmail)
        OnEmailUpdated(New EmailEventArgs(rowEmail, StatementType.Delete))
        ' The dataset row is marked deleted only after the database delete, log entry and Updated
        ' event.
        rowEmail.Delete()
        sMode32 = Gx_mode
        Gx_mode = StatementType.Delete

        Gx_mode = sMode32

    End Sub

    Private Sub ScanStartEmail()

        ' Loads every email of the client whose ClientGUID is currently in rowEmail, ordered by
        ' EmailGUID; rowEmail must therefore hold that client key before this runs.
        cmEmailSelect2 = connDefault.GetCommand("SELECT [ClientGUID], [EmailGUID], [PrimaryEmail], [EmailAddress] FROM [Email] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ORDER BY [EmailGUID] ")
        If cmEmailSelect2.IDbCommand.Parameters.Count = 0 Then
            cmEmailSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmEmailSelect2.SetParameterGuid(0, rowEmail("ClientGUID"))
        EmailSelect2 = cmEmailSelect2.FetchData()
        ' Cleared here so that ScanLoadEmail alone decides whether a record was found.
        RcdFound32 = 0
        ScanLoadEmail()

    End Sub

    ''' <summary>
    ''' Same paging scheme as SubLvlScanStartReferral: pages select clients, e.g. startRow 0 and
    ''' maxRows 5 returns the emails of the first five clients by ClientGUID.
    ''' </summary>
    Private Sub SubLvlScanStartEmail(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                m_WhereString = sCondition
                m_SubSelTopString32 = "(SELECT TOP " + maxRows.ToString + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[EmailGUID], T1.[PrimaryEmail], T1.[EmailAddress] FROM ([Email] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString32 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[EmailGUID]"
            Else
                m_WhereString = sCondition
                m_SubSelTopString32 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString + ")"

                scmdbuf = "SELECT T1.[ClientGUID], T1.[EmailGUID], T1.[PrimaryEmail], T1.[EmailAddress] FROM ([Email] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString32 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[EmailGUID]"
            End If
        Else
            m_WhereString = sCondition
            m_SubSelTopString32 = "[Client]"
            scmdbuf = "SELECT T1.[ClientGUID], T1.[EmailGUID], T1.[PrimaryEmail], T1.[EmailAddress] FROM ([Email] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString32 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " ORDER BY T1.[EmailGUID] "
        End If
        ' Only prepares the command; SubLvlFetchEmail opens it.
        cmEmailSelect2 = connDefault.GetCommand(scmdbuf)
    End Sub

    Private Sub SubLvlFetchEmail()
        CreateNewRowEmail()
        EmailSelect2 = cmEmailSelect2.FetchData()
        RcdFound32 = 0
        ScanLoadEmail()
    End Sub

    Private Sub ScanNextEmail()
        ' Advancing the reader sets HasMoreRows, which ScanLoadEmail checks before copying any
        ' column.
        cmEmailSelect2.HasMoreRows = EmailSelect2.Read()
        RcdFound32 = 0
        ScanLoadEmail()
    End Sub

    ''' <summary>
    ''' Advances past one email record without copying it into rowEmail; RcdFound32 still reports
    ''' whether a record was there.
    ''' </summary>
    Private Sub SkipNextEmail()

        cmEmailSelect2.HasMoreRows = EmailSelect2.Read()
        RcdFound32 = 0
        If cmEmailSelect2.HasMoreRows Then
            RcdFound32 = 1
        End If

    End Sub

    Private Sub ScanLoadEmail()

        Gx_mode = StatementType.Select
        If Not cmEmailSelect2.HasMoreRows Then Exit Sub

        RcdFound32 = 1
        ' Ordinals 0 to 3 match the column order of both Email SELECTs above.
        rowEmail("ClientGUID") = dsDefault.Db.GetGuidNE(EmailSelect2, 0)
        rowEmail("EmailGUID") = dsDefault.Db.GetGuidNE(EmailSelect2, 1)
        rowEmail("PrimaryEmail") = dsDefault.Db.GetBoolean(EmailSelect2, 2)
        rowEmail("EmailAddress") = dsDefault.Db.GetStringNE(EmailSelect2, 3)

    End Sub

    Private Sub ScanEndEmail()

        EmailSelect2.Close()

    End Sub

    Private Sub AfterConfirmEmail()


        ' Raises the Updating event with the current row and whatever mode Gx_mode holds at this
        ' point.
        OnEmailUpdating(New EmailEventArgs(rowEmail, Gx_mode))


    End Sub

    Private Sub AddRowEmail()
        ClientDetailsSet.Email.AddEmailRow(rowEmail)


    End Sub

#End Region

#Region "Table Phone"
    Private Sub LoadRowPhone()
        AddRowPhone()
    End Sub

    Private Sub ReadRowPhone()
        ' Mode comes from the row state, so an Added row leads to insert, Modified to update and
        ' Deleted to delete.
        Gx_mode = Mode.FromRowState(rowPhone.RowState)

        ' Same rule as ReadRowEmail: originals come from the Original version except for Added
        ' rows, which have none.
        If rowPhone.RowState <> DataRowState.Added Then
            m__ClientGUIDOriginal = rowPhone("ClientGUID", DataRowVersion.Original)
            m__PrimaryPhoneOriginal = rowPhone("PrimaryPhone", DataRowVersion.Original)
            m__PhoneNoOriginal = rowPhone("PhoneNo", DataRowVersion.Original)
            m__PhoneExtensionOriginal = rowPhone("PhoneExtension", DataRowVersion.Original)
            m__PhoneNotesOriginal = rowPhone("PhoneNotes", DataRowVersion.Original)
            m__PhoneTypeGUIDOriginal = rowPhone("PhoneTypeGUID", DataRowVersion.Original)

        Else
            m__ClientGUIDOriginal = rowPhone("ClientGUID")
            m__PrimaryPhoneOriginal = rowPhone("PrimaryPhone")
            m__PhoneNoOriginal = rowPhone("PhoneNo")
            m__PhoneExtensionOriginal = rowPhone("PhoneExtension")
            m__PhoneNotesOriginal = rowPhone("PhoneNotes")
            m__PhoneTypeGUIDOriginal = rowPhone("PhoneTypeGUID")
        End If

        ' A deleted row is swapped for a clone of its original values so its columns can still be
        ' read.
        _Gxremove137 = rowPhone.RowState = DataRowState.Deleted
        If _Gxremove137 Then
            rowPhone = CType(DataSetUtil.CloneOriginalDataRow(rowPhone), ClientDetailsDataSet.PhoneRow)
        End If


    End Sub
    ''' <summary>
    ''' Phone rows need three non-empty GUIDs, and each failure names the field in the
    ''' "notnullempty" message.
    ''' </summary>
    Private Sub CheckExtendedTablePhone()

        If Guid.Empty.Equals(rowPhone.ClientGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
        If Guid.Empty.Equals(rowPhone.PhoneGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone GUID"))
        End If
        If Guid.Empty.Equals(rowPhone.PhoneTypeGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone Type GUID"))
        End If

    End Sub


    Private Sub CheckIntegrityErrorsPhone()

        ' Looks up the PhoneType the row points to, so a missing type is caught with a specific
        ' exception before any write.
        Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [PhoneTypeGUID] FROM [PhoneType] WITH (NOLOCK) WHERE [PhoneTypeGUID] = @PhoneTypeGUID ")
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
        End If
        cmd.SetParameterGuid(0, rowPhone("PhoneTypeGUID"))
        Dim reader As IDataReader = cmd.FetchData()
        ' The reader is closed before throwing, so the connection is not left with an open reader.
        If cmd.HasMoreRows = False Then
            reader.Close()
            Throw New PhoneTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Phone Type")))
        End If
        reader.Close()

        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub
#End Region

End Class
End Namespace
