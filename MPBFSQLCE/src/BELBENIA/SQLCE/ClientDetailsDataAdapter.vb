' Saves a client's Referral rows to a SQL Server Compact database and checks its Email rows.
' Insert and update first run CheckExtendedTableReferral; delete first runs
' OnDeleteControlsReferral. Each then raises the updating event through AfterConfirmReferral, runs
' a positional parameterised statement, logs the change and raises the updated event. When the
' statement reports a foreign-key failure, each referenced table is looked up to choose a specific
' exception. The scan routines read one client's referrals, newest first, into rowReferral one row
' per call; they must be opened with ScanStartReferral and closed with ScanEndReferral. The
' routines share fields such as rowReferral, rowEmail, Gx_mode and connDefault instead of taking
' parameters.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit
Imports System.Globalization
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection


Namespace MPBF.SQLCE
Partial Public Class ClientDetailsDataAdapter
    Implements IClientDetailsDataAdapter

#Region "Variables declaration"




#End Region

#Region "Design Time Code"
#Region "Generated Code for Public DataStore, ReadWriteTransaction, ReadWriteConnection and ReadWriteCommands"

#End Region

#Region "Generated Code for Data Reader"


#End Region

#End Region

#Region "Generated Code for Insert, Update and Delete"
    ''' <summary>
    ''' Runs before insert and update. It fills the derived remaining-visits column and rejects
    ''' empty key GUIDs, so no bad row reaches the database.
    ''' </summary>
    Private Sub CheckExtendedTableReferral()

        ' The remainder is computed only when both inputs are present; otherwise the column keeps
        ' its value. For example, 10 visits with 3 used gives 7, and 5 visits with 8 used gives
        ' -3, since nothing here limits the result.
        If Not rowReferral.IsReferralDurationNoOfVisitsNull AndAlso Not rowReferral.IsEAPReferralQtyUsedNull Then
            rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
        End If


        ' Guid.Empty is rejected for both key columns because a GUID column that is merely
        ' non-null would still accept it.
        If Guid.Empty.Equals(rowReferral.ClientGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If

        If Guid.Empty.Equals(rowReferral.ReferralGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Referral GUID"))
        End If

    End Sub


    ''' <summary>
    ''' Called only after an insert or update reports a foreign-key error. It looks up each optional
    ''' parent reference in turn to find which one is missing, and it ends by throwing in every
    ''' path.
    ''' </summary>
    Private Sub CheckIntegrityErrorsReferral()

        Dim cmReferralReasonGUIDRef As ReadWriteCommand
        Dim ReferralReasonGUIDRef As IDataReader
        Dim cmReferrerGUIDRef As ReadWriteCommand
        Dim ReferrerGUIDRef As IDataReader
        Dim cmInsuranceTypeIDRef As ReadWriteCommand
        Dim InsuranceTypeIDRef As IDataReader


        ' A null or empty referral reason counts as no reference and is not looked up.
        If Not rowReferral.IsReferralReasonGUIDNull Then
            If Not Guid.Empty.Equals(rowReferral.ReferralReasonGUID) Then
                cmReferralReasonGUIDRef = connDefault.GetNewCommand("SELECT [ReferralReasonGUID] FROM [ReferralReason] WHERE [ReferralReasonGUID] = ? ", False)
                ' The parameter is added only when the command has none yet, so a command that
                ' already carries it does not get a second copy.
                If cmReferralReasonGUIDRef.IDbCommand.Parameters.Count = 0 Then
                    cmReferralReasonGUIDRef.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
                End If
                cmReferralReasonGUIDRef.SetParameterGuid(0, rowReferral("ReferralReasonGUID"))
                ReferralReasonGUIDRef = cmReferralReasonGUIDRef.FetchData()
                If Not cmReferralReasonGUIDRef.HasMoreRows Then
                    If Not Guid.Empty.Equals(rowReferral.ReferralReasonGUID) Then
                        ' The reader is closed before the throw so the open result set does not
                        ' outlive the exception.
                        ReferralReasonGUIDRef.Close()
                        ' The "inex" message is formatted with the localised name of the parent
                        ' table, taken from resourceManagerTables.
                        Throw New ReferralReasonForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralReason")))
                    End If
                End If

                ReferralReasonGUIDRef.Close()
            End If
        End If


        ' The referrer reference follows the same rules: a null or empty GUID is skipped, and a
        ' GUID with no match in Referrers throws the referrer-specific exception.
        If Not rowReferral.IsReferrerGUIDNull Then
            If Not Guid.Empty.Equals(rowReferral.ReferrerGUID) Then
                cmReferrerGUIDRef = connDefault.GetNewCommand("SELECT [ReferrerGUID] FROM [Referrers] WHERE [ReferrerGUID] = ? ", False)
                If cmReferrerGUIDRef.IDbCommand.Parameters.Count = 0 Then
                    cmReferrerGUIDRef.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
                End If
                cmReferrerGUIDRef.SetParameterGuid(0, rowReferral("ReferrerGUID"))
                ReferrerGUIDRef = cmReferrerGUIDRef.FetchData()
                If Not cmReferrerGUIDRef.HasMoreRows Then
                    If Not Guid.Empty.Equals(rowReferral.ReferrerGUID) Then
                        ReferrerGUIDRef.Close()
                        Throw New ReferrersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referrers")))
                    End If
                End If

                ReferrerGUIDRef.Close()
            End If
        End If


        ' Unlike the GUID references, the insurance type is looked up whenever it is non-null. A
        ' value of 0 with no matching row counts as no reference and does not throw.
        If Not rowReferral.IsInsuranceTypeIDNull Then

            cmInsuranceTypeIDRef = connDefault.GetNewCommand("SELECT [InsuranceTypeID] FROM [InsuranceType] WHERE [InsuranceTypeID] = ? ", False)
            If cmInsuranceTypeIDRef.IDbCommand.Parameters.Count = 0 Then
                cmInsuranceTypeIDRef.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
            End If
            cmInsuranceTypeIDRef.SetParameter(0, rowReferral("InsuranceTypeID"))
            InsuranceTypeIDRef = cmInsuranceTypeIDRef.FetchData()
            If Not cmInsuranceTypeIDRef.HasMoreRows Then
                If 0 <> rowReferral.InsuranceTypeID Then
                    InsuranceTypeIDRef.Close()
                    Throw New InsuranceTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("InsuranceType")))
                End If
            End If

            InsuranceTypeIDRef.Close()
        End If

        ' If none of the three lookups found a missing parent, this generic exception reports the
        ' failure. This covers ClientGUID, which is not looked up here.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

    ''' <summary>
    ''' Order matters here. The checks and the derived column come first, then the updating event,
    ''' so that handlers and the INSERT both see the final row values.
    ''' </summary>
    Private Sub InsertReferral()

        CheckExtendedTableReferral()


        AfterConfirmReferral()

        Dim Command As ReadWriteCommand

        ' Positional "?" placeholders bind in the order the parameters are added and set, so the
        ' column list, the Parameters.Add calls and the SetParameter indexes 0 to 13 must stay
        ' aligned.
        Command = connDefault.GetNewCommand("INSERT INTO [Referral] ([ClientGUID], [ReferralGUID], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralDurationNoOfVisits], [IsCurrentReferral], [EAPReferralNumber], [EAPReferralQtyUsed], [ReferralATAPSNo], [ReferralOrderNo], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
        If Command.IDbCommand.Parameters.Count = 0 Then
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDetails", SqlDbType.NText))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDate", SqlDbType.DateTime))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationMonths", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationNoOfVisits", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("IsCurrentReferral", SqlDbType.Bit))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralNumber", SqlDbType.NVarChar, 50))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralQtyUsed", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralATAPSNo", SqlDbType.NVarChar, 50))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralOrderNo", SqlDbType.NVarChar, 50))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
        End If

        ' These mask bits let the statement's foreign-key and duplicate-key failures be read
        ' afterwards from ForeignKeyError and DupKey.
        Command.ErrorMask = Command.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        Command.ErrorMask = Command.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey


        ' GUID columns go through SetParameterGuid and the date through SetParameterDateObject;
        ' all other values are passed as raw row objects, including DBNull.
        Command.SetParameterGuid(0, rowReferral("ClientGUID"))
        Command.SetParameterGuid(1, rowReferral("ReferralGUID"))
        Command.SetParameter(2, rowReferral("ReferralDetails"))
        Command.SetParameterDateObject(3, rowReferral("ReferralDate"))
        Command.SetParameter(4, rowReferral("ReferralDurationMonths"))
        Command.SetParameter(5, rowReferral("ReferralDurationNoOfVisits"))
        Command.SetParameter(6, rowReferral("IsCurrentReferral"))
        Command.SetParameter(7, rowReferral("EAPReferralNumber"))
        Command.SetParameter(8, rowReferral("EAPReferralQtyUsed"))
        Command.SetParameter(9, rowReferral("ReferralATAPSNo"))
        Command.SetParameter(10, rowReferral("ReferralOrderNo"))
        Command.SetParameter(11, rowReferral("InsuranceTypeID"))
        Command.SetParameterGuid(12, rowReferral("ReferrerGUID"))
        Command.SetParameterGuid(13, rowReferral("ReferralReasonGUID"))
        Command.ExecuteStmt()

        ' A duplicate key is checked before foreign keys, so a row that breaks both constraints
        ' raises ReferralDuplicateKeyException.
        If Command.DupKey Then
            Throw New ReferralDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        If Command.ForeignKeyError Then
            CheckIntegrityErrorsReferral()
        End If

        ' Logging and the updated event happen only after the statement has succeeded, because
        ' every failure above throws first.
        Logger.Log("Referral", "I", rowReferral)

        OnReferralUpdated(New ReferralEventArgs(rowReferral, StatementType.Insert))

    End Sub


    ''' <summary>
    ''' Uses the same sequence as InsertReferral: checks, then updating event, then the statement,
    ''' then log and updated event. No duplicate-key flag is set because the key column is not in
    ''' the SET list.
    ''' </summary>
    Private Sub UpdateReferral()

        CheckExtendedTableReferral()

        AfterConfirmReferral()

        Dim Command As ReadWriteCommand

        ' ReferralGUID is the WHERE key, so it is bound last as parameter 13. All the other
        ' columns shift down one index compared with the insert.
        Command = connDefault.GetNewCommand("UPDATE [Referral] SET [ClientGUID]=?, [ReferralDetails]=?, [ReferralDate]=?, [ReferralDurationMonths]=?, [ReferralDurationNoOfVisits]=?, [IsCurrentReferral]=?, [EAPReferralNumber]=?, [EAPReferralQtyUsed]=?, [ReferralATAPSNo]=?, [ReferralOrderNo]=?, [InsuranceTypeID]=?, [ReferrerGUID]=?, [ReferralReasonGUID]=?  WHERE [ReferralGUID] = ?", False)

        If Command.IDbCommand.Parameters.Count = 0 Then
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDetails", SqlDbType.NText))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDate", SqlDbType.DateTime))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationMonths", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralDurationNoOfVisits", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("IsCurrentReferral", SqlDbType.Bit))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralNumber", SqlDbType.NVarChar, 50))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("EAPReferralQtyUsed", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralATAPSNo", SqlDbType.NVarChar, 50))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralOrderNo", SqlDbType.NVarChar, 50))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
        End If


        Command.ErrorMask = Command.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey

        Command.SetParameterGuid(0, rowReferral("ClientGUID"))
        Command.SetParameter(1, rowReferral("ReferralDetails"))
        Command.SetParameterDateObject(2, rowReferral("ReferralDate"))
        Command.SetParameter(3, rowReferral("ReferralDurationMonths"))
        Command.SetParameter(4, rowReferral("ReferralDurationNoOfVisits"))
        Command.SetParameter(5, rowReferral("IsCurrentReferral"))
        Command.SetParameter(6, rowReferral("EAPReferralNumber"))
        Command.SetParameter(7, rowReferral("EAPReferralQtyUsed"))
        Command.SetParameter(8, rowReferral("ReferralATAPSNo"))
        Command.SetParameter(9, rowReferral("ReferralOrderNo"))
        Command.SetParameter(10, rowReferral("InsuranceTypeID"))
        Command.SetParameterGuid(11, rowReferral("ReferrerGUID"))
        Command.SetParameterGuid(12, rowReferral("ReferralReasonGUID"))
        Command.SetParameterGuid(13, rowReferral("ReferralGUID"))

        Command.ExecuteStmt()

        If Command.ForeignKeyError Then
            CheckIntegrityErrorsReferral()
        End If

        Logger.Log("Referral", "U", rowReferral)

        OnReferralUpdated(New ReferralEventArgs(rowReferral, StatementType.Update))

    End Sub


    ''' <summary>
    ''' Gx_mode is set to Delete before the controls and event run, so the updating event reports a
    ''' delete instead of the mode left over from an earlier step.
    ''' </summary>
    Private Sub DeleteReferral()
        Gx_mode = StatementType.Delete
        OnDeleteControlsReferral()
        AfterConfirmReferral()
        Dim Command As ReadWriteCommand

        Command = connDefault.GetNewCommand("DELETE FROM [Referral]  WHERE [ReferralGUID] = ?", False)
        If Command.IDbCommand.Parameters.Count = 0 Then
            Command.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
        End If
        Command.ErrorMask = Command.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey


        ' Only the key is bound, and the DELETE removes the stored row that has this ReferralGUID.
        Command.SetParameterGuid(0, rowReferral("ReferralGUID"))
        Command.ExecuteStmt()

        Logger.Log("Referral", "D", rowReferral)

        OnReferralUpdated(New ReferralEventArgs(rowReferral, StatementType.Delete))

        ' The in-memory row is marked deleted only after the log entry and the updated event.
        ' Handlers therefore still receive it with readable current values.
        rowReferral.Delete()

        sMode60 = Gx_mode
        Gx_mode = StatementType.Delete
        Gx_mode = sMode60
    End Sub
#End Region


#Region "Design Time Code"
    ''' <summary>
    ''' Applies the same remaining-visits rule as CheckExtendedTableReferral before a delete, so the
    ''' event and log carry the derived value. It runs no key checks.
    ''' </summary>
    Private Sub OnDeleteControlsReferral()
        If Not rowReferral.IsReferralDurationNoOfVisitsNull AndAlso Not rowReferral.IsEAPReferralQtyUsedNull Then
            rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
        End If

    End Sub



#Region "Generated Code for Scan Loop"

    ''' <summary>
    ''' Opens the reader for every referral of the client already in rowReferral, ordered by
    ''' ReferralDate from newest to oldest, and loads the first row.
    ''' </summary>
    Private Sub ScanStartReferral()

        cmReferralSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID], [ReferralGUID], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralDurationNoOfVisits], [IsCurrentReferral], [EAPReferralNumber], [EAPReferralQtyUsed], [ReferralATAPSNo], [ReferralOrderNo], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID] FROM [Referral] WHERE [ClientGUID] = ? ORDER BY [ReferralDate] DESC ", False)

        If cmReferralSelect1.IDbCommand.Parameters.Count = 0 Then
            cmReferralSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmReferralSelect1.SetParameterGuid(0, rowReferral("ClientGUID"))
        ' FetchData is relied on to set HasMoreRows for the first row, because ScanLoadReferral
        ' tests that flag right away without calling Read.
        ReferralSelect1 = cmReferralSelect1.FetchData()
        ' RcdFound60 is reset before each load. It stays 0 when the reader is exhausted and
        ' becomes 1 when a row was copied.
        RcdFound60 = 0
        ScanLoadReferral()

    End Sub


    ''' <summary>
    ''' Moves to the next row and copies it into rowReferral. It must follow ScanStartReferral,
    ''' which creates the command and reader.
    ''' </summary>
    Private Sub ScanNextReferral()
        cmReferralSelect1.HasMoreRows = ReferralSelect1.Read()
        RcdFound60 = 0
        ScanLoadReferral()
    End Sub


    ''' <summary>
    ''' Moves past one row without copying it, and sets RcdFound60 only to show whether that row
    ''' existed.
    ''' </summary>
    Private Sub SkipNextReferral()
        cmReferralSelect1.HasMoreRows = ReferralSelect1.Read()
        RcdFound60 = 0
        If cmReferralSelect1.HasMoreRows Then
            RcdFound60 = 1

        End If
    End Sub

    ''' <summary>
    ''' Copies the current reader row into rowReferral and marks the mode as Select. When no row is
    ''' available, nothing is copied and RcdFound60 stays 0.
    ''' </summary>
    Private Sub ScanLoadReferral()

        Gx_mode = StatementType.Select

        If cmReferralSelect1.HasMoreRows Then
            RcdFound60 = 1


            ' Reader ordinals 1 to 13 follow the SELECT column order. Ordinal 0, ClientGUID, is
            ' skipped because it equals the filter value already in the row.
            rowReferral("ReferralGUID") = dsDefault.Db.GetGuidNE(ReferralSelect1, 1)
            rowReferral("ReferralDetails") = dsDefault.Db.GetString(ReferralSelect1, 2)
            rowReferral("ReferralDate") = dsDefault.Db.GetDateTime(ReferralSelect1, 3)
            rowReferral("ReferralDurationMonths") = dsDefault.Db.GetInt32(ReferralSelect1, 4)
            rowReferral("ReferralDurationNoOfVisits") = dsDefault.Db.GetInt32(ReferralSelect1, 5)
            rowReferral("IsCurrentReferral") = dsDefault.Db.GetBoolean(ReferralSelect1, 6)
            rowReferral("EAPReferralNumber") = dsDefault.Db.GetString(ReferralSelect1, 7)
            rowReferral("EAPReferralQtyUsed") = dsDefault.Db.GetInt32(ReferralSelect1, 8)
            rowReferral("ReferralATAPSNo") = dsDefault.Db.GetString(ReferralSelect1, 9)
            rowReferral("ReferralOrderNo") = dsDefault.Db.GetString(ReferralSelect1, 10)
            rowReferral("InsuranceTypeID") = dsDefault.Db.GetInt32(ReferralSelect1, 11)
            rowReferral("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferralSelect1, 12)
            rowReferral("ReferralReasonGUID") = dsDefault.Db.GetGuidNE(ReferralSelect1, 13)
        End If
    End Sub

    ''' <summary>
    ''' Closes the scan reader. Call it once the scan is finished, after the last ScanNextReferral
    ''' or SkipNextReferral.
    ''' </summary>
    Private Sub ScanEndReferral()

        ReferralSelect1.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Raises the updating event with the current Gx_mode. Because callers run it before the
    ''' statement, handlers see the row ahead of any database change.
    ''' </summary>
    Private Sub AfterConfirmReferral()
        OnReferralUpdating(New ReferralEventArgs(rowReferral, Gx_mode))
    End Sub

#Region "Generated Code for AddRow"

    Private Sub AddRowReferral()
        ' Adds the shared rowReferral to the Referral table of ClientDetailsSet.
        ClientDetailsSet.Referral.AddReferralRow(rowReferral)

    End Sub

#End Region

    Private Sub LoadRowEmail()

        AddRowEmail()

    End Sub

    ''' <summary>
    ''' Records the mode from the row state and keeps the prior key and field values. Those values
    ''' are used as the row's original values in later work.
    ''' </summary>
    Private Sub ReadRowEmail()
        Gx_mode = DeKlarit.Utils.Mode.FromRowState(rowEmail.RowState)
        ' Only rows that are not Added have an Original version in a DataRow; for an Added row the
        ' current values serve as the originals.
        If rowEmail.RowState <> DataRowState.Added Then
            m__ClientGUIDOriginal = rowEmail("ClientGUID", DataRowVersion.Original)
            m__PrimaryEmailOriginal = rowEmail("PrimaryEmail", DataRowVersion.Original)
            m__EmailAddressOriginal = rowEmail("EmailAddress", DataRowVersion.Original)
        Else
            m__ClientGUIDOriginal = rowEmail("ClientGUID")
            m__PrimaryEmailOriginal = rowEmail("PrimaryEmail")
            m__EmailAddressOriginal = rowEmail("EmailAddress")
        End If

        ' A deleted DataRow's current values cannot be read, so the row is swapped for a clone of
        ' its original version before any field is accessed.
        _Gxremove144 = rowEmail.RowState = DataRowState.Deleted
        If _Gxremove144 Then
            rowEmail = CType(DeKlarit.Utils.DataSetUtil.CloneOriginalDataRow(rowEmail), ClientDetailsDataSet.EmailRow)
        End If

    End Sub

    ''' <summary>
    ''' Checks the email row in a fixed order and stops at the first failure. The address is tested
    ''' against the pattern before either GUID is checked.
    ''' </summary>
    Private Sub CheckExtendedTableEmail()

        ' The pattern takes word runs joined by "-", "+" or "." before the "@", and a dotted
        ' domain after it. For example, "a.b@x-y.com" passes and "ab@com" fails because it has no
        ' dot after the "@".
        If Not StringUtil.RegExMatch(rowEmail.EmailAddress, "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*") Then
            Throw New EmailAddressInvalidValue("Invalid Email Address Value")
        ElseIf Guid.Empty.Equals(rowEmail.ClientGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        ElseIf Guid.Empty.Equals(rowEmail.EmailGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Email GUID"))
        ElseIf rowEmail.EmailAddress.Length = 0 Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Email Address"))
        End If

    End Sub

#End Region
End Class
End Namespace
