' Persists one referral row, held in the shared rowReferral field, to the Referral table, and
' checks it on the way. ReadRowReferral runs first: it sets Gx_mode from the row state and
' captures the row's original column values. InsertReferral and UpdateReferral recompute the
' derived remaining-visit count and reject empty GUIDs, then call AfterConfirmReferral and run a
' parameterized statement through connDefault. If the database reports a foreign-key failure, they
' query each parent table to find which reference is missing. Each successful write is logged and
' raises OnReferralUpdated. ScanStartReferral opens a reader over every referral of the row's
' client, newest first, and hands it to ScanLoadReferral.
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Transaction
Imports System.Resources
Imports vellaLix.MPBF.SQL
Imports vellaLix.Utils

Namespace MPBF.SQL

Partial Public Class ClientDetailsDataAdapter
    Implements IDataAdapter, IClientDetailsDataAdapter

#Region "Declarations"

    ' <summary>Default connection</summary>

    ' <summary>Connection to the database.</summary>

#End Region

#Region "Stuff for read/write mode"

#Region "Methods for Referral"

    '*******************************************************************************
    ' Get the original data for this row
    '*******************************************************************************
    Private Sub ReadRowReferral()

        ' Gx_mode comes from the row state (added, modified or deleted), so later steps know which
        ' statement this row is headed for.
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowReferral.RowState)

        ' In ADO.NET an Added row has no Original version, and asking for DataRowVersion.Original
        ' on it throws. Rows already in the database therefore read their original values, and new
        ' rows fall through to the else branch.
        If Not rowReferral.RowState = DataRowState.Added Then

            ' These m__...Original fields keep the values the row had when it was loaded, one
            ' field per persisted column apart from ReferralGUID.
            m__ClientGUIDOriginal = rowReferral("ClientGUID", DataRowVersion.Original)
            m__ReferralDetailsOriginal = rowReferral("ReferralDetails", DataRowVersion.Original)
            m__ReferralDateOriginal = rowReferral("ReferralDate", DataRowVersion.Original)
            m__ReferralDurationMonthsOriginal = rowReferral("ReferralDurationMonths", DataRowVersion.Original)
            m__ReferralDurationNoOfVisitsOriginal = rowReferral("ReferralDurationNoOfVisits", DataRowVersion.Original)
            m__IsCurrentReferralOriginal = rowReferral("IsCurrentReferral", DataRowVersion.Original)
            m__EAPReferralNumberOriginal = rowReferral("EAPReferralNumber", DataRowVersion.Original)
            m__EAPReferralQtyUsedOriginal = rowReferral("EAPReferralQtyUsed", DataRowVersion.Original)
            m__ReferralATAPSNoOriginal = rowReferral("ReferralATAPSNo", DataRowVersion.Original)
            m__ReferralOrderNoOriginal = rowReferral("ReferralOrderNo", DataRowVersion.Original)
            m__InsuranceTypeIDOriginal = rowReferral("InsuranceTypeID", DataRowVersion.Original)
            m__ReferrerGUIDOriginal = rowReferral("ReferrerGUID", DataRowVersion.Original)
            m__ReferralReasonGUIDOriginal = rowReferral("ReferralReasonGUID", DataRowVersion.Original)
        Else

            ' A newly added row has no earlier state, so its current values stand in as the
            ' originals.
            m__ClientGUIDOriginal = rowReferral("ClientGUID")
            m__ReferralDetailsOriginal = rowReferral("ReferralDetails")
            m__ReferralDateOriginal = rowReferral("ReferralDate")
            m__ReferralDurationMonthsOriginal = rowReferral("ReferralDurationMonths")
            m__ReferralDurationNoOfVisitsOriginal = rowReferral("ReferralDurationNoOfVisits")
            m__IsCurrentReferralOriginal = rowReferral("IsCurrentReferral")
            m__EAPReferralNumberOriginal = rowReferral("EAPReferralNumber")
            m__EAPReferralQtyUsedOriginal = rowReferral("EAPReferralQtyUsed")
            m__ReferralATAPSNoOriginal = rowReferral("ReferralATAPSNo")
            m__ReferralOrderNoOriginal = rowReferral("ReferralOrderNo")
            m__InsuranceTypeIDOriginal = rowReferral("InsuranceTypeID")
            m__ReferrerGUIDOriginal = rowReferral("ReferrerGUID")
            m__ReferralReasonGUIDOriginal = rowReferral("ReferralReasonGUID")
        End If

        ' The deleted flag is kept in _Gxremove148 so it is still known after rowReferral is
        ' swapped out just below.
        _Gxremove148 = (rowReferral.RowState = System.Data.DataRowState.Deleted)

        If _Gxremove148 Then
            ' Reading current values from a Deleted DataRow throws in ADO.NET. rowReferral is
            ' therefore swapped for the row that CloneOriginalDataRow returns, so that later steps
            ' can still read its columns.
            rowReferral = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowReferral), ClientDetailsDataSet.ReferralRow)
        End If

    End Sub

    '*******************************************************************************
    ' Load extended data for this row
    '*******************************************************************************
    Private Sub OnLoadActionsReferral()

        ' The remaining count is derived, never stored: for example, 10 visits with 3 used gives
        ' EAPReferralQtyRemaining = 7. If either input is null, the remaining value is left as it
        ' was.
        If Not rowReferral.IsReferralDurationNoOfVisitsNull _
        AndAlso Not rowReferral.IsEAPReferralQtyUsedNull Then
            rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits _
                  - rowReferral.EAPReferralQtyUsed
        End If

    End Sub

    '*******************************************************************************
    ' Check database extended integrity
    '*******************************************************************************
    Private Sub CheckExtendedTableReferral()

        ' The remaining count is recomputed here too, so a row about to be inserted or updated
        ' carries a value that matches its current visit and usage figures.
        If Not rowReferral.IsReferralDurationNoOfVisitsNull _
        AndAlso Not rowReferral.IsEAPReferralQtyUsedNull Then
            rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits _
                 - rowReferral.EAPReferralQtyUsed
        End If

        ' ClientGUID must not be Guid.Empty. The error text is the "notnullempty" resource
        ' formatted with the column's display label.
        If System.Guid.Empty.Equals(rowReferral.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException( _
                String.Format(Me.resourceManager.GetString("notnullempty"), "Client GUID"))
        End If

        ' The row's key, ReferralGUID, is held to the same rule. Because this check runs before
        ' any SQL, an empty key never reaches the database.
        If System.Guid.Empty.Equals(rowReferral.ReferralGUID) Then
            Throw New Deklarit.EmptyNotAllowedException( _
                String.Format(Me.resourceManager.GetString("notnullempty"), "Referral GUID"))
        End If

    End Sub

    '*******************************************************************************
    ' Analyze the error masks set in the integrity checking commands
    ' and throws the appropriate error message
    '*******************************************************************************
    Private Sub CheckIntegrityErrorsReferral()

        ' This runs only after a statement has reported a foreign-key error. It probes each
        ' referenced table in turn so it can throw an exception that names the missing parent.
        Dim cmdReferralIntegrity1 As ReadWriteCommand
        Dim cmdReferralIntegrity2 As ReadWriteCommand
        Dim cmdReferralIntegrity3 As ReadWriteCommand
        Dim integrity1 As IDataReader
        Dim integrity2 As IDataReader
        Dim integrity3 As IDataReader

        ' A null or Guid.Empty ReferralReasonGUID counts as no reference, so no lookup is made for
        ' it.
        If Not rowReferral.IsReferralReasonGUIDNull Then
            If Not System.Guid.Empty.Equals(rowReferral.ReferralReasonGUID) Then
                ' WITH (NOLOCK) reads the parent table without taking shared locks, so the probe
                ' does not wait on other transactions.
                cmdReferralIntegrity1 = connDefault.GetCommand( _
                    "SELECT [ReferralReasonGUID] FROM [ReferralReason] WITH (NOLOCK) WHERE [ReferralReasonGUID] = @ReferralReasonGUID ", False)

                ' The parameter is added only when the command has none yet, so a command that
                ' comes back with its parameter already in place does not get a duplicate.
                If (cmdReferralIntegrity1.IDbCommand.Parameters.Count = 0) Then
                    cmdReferralIntegrity1.IDbCommand.Parameters.Add(
                        dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
                End If

                cmdReferralIntegrity1.SetParameterGuid(0, rowReferral("ReferralReasonGUID"))

                ' FetchData opens the reader. HasMoreRows being False afterwards means no parent
                ' row matched the GUID.
                integrity1 = cmdReferralIntegrity1.FetchData()

                If Not cmdReferralIntegrity1.HasMoreRows Then
                    If Not rowReferral.ReferralReasonGUID.Equals(System.Guid.Empty) Then
                        ' The reader is closed before the throw so it is not left open on the
                        ' shared connection.
                        integrity1.Close()
                        Throw New ClientDetailsDataAdapter.ReferralReasonForeignKeyNotFoundException( _
                            String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                            Me.resourceManager.GetString("inex"), _
                            Me.resourceManagerTables.GetString("ReferralReason")))
                    End If
                End If

                ' When the parent exists, the reader is closed here and the next reference is
                ' checked.
                integrity1.Close()

            End If

        End If

        ' The referrer reference follows the same pattern: skip it if null or empty, otherwise
        ' look it up in Referrers.
        If Not rowReferral.IsReferrerGUIDNull Then
            If Not System.Guid.Empty.Equals(rowReferral.ReferrerGUID) Then
                cmdReferralIntegrity2 = connDefault.GetCommand( _
                    "SELECT [ReferrerGUID] FROM [Referrers] WITH (NOLOCK) WHERE [ReferrerGUID] = @ReferrerGUID ", False)

                If (cmdReferralIntegrity2.IDbCommand.Parameters.Count = 0) Then
                    cmdReferralIntegrity2.IDbCommand.Parameters.Add(
                        dsDefault.GetDbParameter("@ReferrerGUID", System.Data.DbType.Guid))
                End If

                cmdReferralIntegrity2.SetParameterGuid(0, rowReferral("ReferrerGUID"))

                integrity2 = cmdReferralIntegrity2.FetchData()

                If Not cmdReferralIntegrity2.HasMoreRows Then
                    If Not rowReferral.ReferrerGUID.Equals(System.Guid.Empty) Then
                        integrity2.Close()
                        Throw New ClientDetailsDataAdapter.ReferrersForeignKeyNotFoundException( _
                            String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                            Me.resourceManager.GetString("inex"), _
                            Me.resourceManagerTables.GetString("Referrers")))
                    End If
                End If

                integrity2.Close()

            End If

        End If

        ' InsuranceTypeID has no empty-value guard before its query. Instead, a value of 0 is
        ' tolerated afterwards.
        If Not rowReferral.IsInsuranceTypeIDNull Then
            cmdReferralIntegrity3 = connDefault.GetCommand( _
                "SELECT [InsuranceTypeID] FROM [InsuranceType] WITH (NOLOCK) WHERE [InsuranceTypeID] = @InsuranceTypeID ", False)

            If (cmdReferralIntegrity3.IDbCommand.Parameters.Count = 0) Then
                cmdReferralIntegrity3.IDbCommand.Parameters.Add(
                    dsDefault.GetDbParameter("@InsuranceTypeID", System.Data.DbType.Int32))
            End If

            cmdReferralIntegrity3.SetParameter(0, rowReferral("InsuranceTypeID"))

            integrity3 = cmdReferralIntegrity3.FetchData()

            ' A miss throws only for a non-zero ID. For example, ID 0 with no matching
            ' InsuranceType row passes, while a missing ID 5 throws
            ' InsuranceTypeForeignKeyNotFoundException.
            If Not cmdReferralIntegrity3.HasMoreRows AndAlso 0 <> rowReferral.InsuranceTypeID Then
                integrity3.Close()
                Throw New ClientDetailsDataAdapter.InsuranceTypeForeignKeyNotFoundException( _
                    String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                    Me.resourceManager.GetString("inex"), _
                    Me.resourceManagerTables.GetString("InsuranceType")))
            End If

            integrity3.Close()

        End If

        ' This line is reached only when every reference that was probed was found. The generic
        ' "refinterror" exception is then thrown, so this method never returns normally.
        Throw New ClientDetailsDataAdapter.ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))

    End Sub

    '*******************************************************************************
    ' CRUD operations
    '*******************************************************************************
    Private Sub InsertReferral()

        ' Inserts rowReferral as a new Referral record, with all fourteen columns supplied
        ' including the key.
        Dim cmd As ReadWriteCommand

        ' Validation and AfterConfirmReferral both run before the command is built, so a rejected
        ' row throws before any database write.
        CheckExtendedTableReferral()
        AfterConfirmReferral()

        ' Insert Referral
        cmd = connDefault.GetCommand( _
            "INSERT INTO [Referral] " & _
            "([ClientGUID], [ReferralGUID], [ReferralDetails], [ReferralDate], " & _
            "[ReferralDurationMonths], [ReferralDurationNoOfVisits], [IsCurrentReferral], " & _
            "[EAPReferralNumber], [EAPReferralQtyUsed], [ReferralATAPSNo], [ReferralOrderNo], " & _
            "[InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID]) " & _
            "VALUES " & _
            "(@ClientGUID, @ReferralGUID, @ReferralDetails, @ReferralDate, " & _
            "@ReferralDurationMonths, @ReferralDurationNoOfVisits, @IsCurrentReferral, " & _
            "@EAPReferralNumber, @EAPReferralQtyUsed, @ReferralATAPSNo, @ReferralOrderNo, " & _
            "@InsuranceTypeID, @ReferrerGUID, @ReferralReasonGUID)", False)


        ' Parameters must be added in the same order as the SetParameter indexes 0 to 13 below,
        ' which follow the column list in the INSERT.
        If (cmd.IDbCommand.Parameters.Count = 0) Then
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralGUID", System.Data.DbType.Guid))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDetails", System.Data.DbType.AnsiString))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDate", System.Data.DbType.Date))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDurationMonths", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDurationNoOfVisits", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@IsCurrentReferral", System.Data.DbType.Boolean))
            ' EAPReferralNumber, ReferralATAPSNo and ReferralOrderNo are sent as ANSI strings with
            ' a size of 50. ReferralDetails is given no size.
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@EAPReferralNumber", System.Data.DbType.AnsiString, 50))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@EAPReferralQtyUsed", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralATAPSNo", System.Data.DbType.AnsiString, 50))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralOrderNo", System.Data.DbType.AnsiString, 50))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@InsuranceTypeID", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferrerGUID", System.Data.DbType.Guid))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))

        End If

        ' The insert adds two flags to its error mask, while the update and delete add only the
        ' first. After execution the outcome is read from DupKey and ForeignKeyError.
        cmd.ErrorMask = cmd.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
        cmd.ErrorMask = cmd.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)

        ' ClientGUID, ReferralGUID, ReferrerGUID and ReferralReasonGUID go through
        ' SetParameterGuid. ReferralDate goes through SetParameterDateObject, and the other
        ' columns use SetParameter.
        cmd.SetParameterGuid(0, rowReferral("ClientGUID"))
        cmd.SetParameterGuid(1, rowReferral("ReferralGUID"))
        cmd.SetParameter(2, rowReferral("ReferralDetails"))
        cmd.SetParameterDateObject(3, rowReferral("ReferralDate"))
        cmd.SetParameter(4, rowReferral("ReferralDurationMonths"))
        cmd.SetParameter(5, rowReferral("ReferralDurationNoOfVisits"))
        cmd.SetParameter(6, rowReferral("IsCurrentReferral"))
        cmd.SetParameter(7, rowReferral("EAPReferralNumber"))
        cmd.SetParameter(8, rowReferral("EAPReferralQtyUsed"))
        cmd.SetParameter(9, rowReferral("ReferralATAPSNo"))
        cmd.SetParameter(10, rowReferral("ReferralOrderNo"))
        cmd.SetParameter(11, rowReferral("InsuranceTypeID"))
        cmd.SetParameterGuid(12, rowReferral("ReferrerGUID"))
        cmd.SetParameterGuid(13, rowReferral("ReferralReasonGUID"))

        ' After ExecuteStmt, duplicate-key and foreign-key outcomes are read from flags on the
        ' command instead of being caught here.
        cmd.ExecuteStmt()

        ' A duplicate ReferralGUID stops the insert with ReferralDuplicateKeyException, using the
        ' "noupdate" message.
        If cmd.DupKey Then
            Throw New ClientDetailsDataAdapter.ReferralDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
        End If

        ' CheckIntegrityErrorsReferral always ends in an exception, so on a foreign-key error
        ' neither the log entry nor the event below is produced.
        If cmd.ForeignKeyError Then
            CheckIntegrityErrorsReferral()
        End If

        ' The log entry ("I" for insert) and the OnReferralUpdated event come only after a
        ' statement that raised no error, and in that order.
        Logger.Log("Referral", "I", rowReferral)
        OnReferralUpdated(New ClientDetailsDataAdapter.ReferralEventArgs(rowReferral, System.Data.StatementType.Insert))

    End Sub

    ''' <summary>
    ''' Writes every non-key column of rowReferral back to the record with the same ReferralGUID.
    ''' </summary>
    Private Sub UpdateReferral()

        Dim cmd As ReadWriteCommand

        CheckExtendedTableReferral()
        AfterConfirmReferral()

        ' Update Referral
        cmd = connDefault.GetCommand( _
            "UPDATE [Referral] SET " & _
            "[ClientGUID]=@ClientGUID, [ReferralDetails]=@ReferralDetails, [ReferralDate]=@ReferralDate, " & _
            "[ReferralDurationMonths]=@ReferralDurationMonths, [ReferralDurationNoOfVisits]=@ReferralDurationNoOfVisits, [IsCurrentReferral]=@IsCurrentReferral, " & _
            "[EAPReferralNumber]=@EAPReferralNumber, [EAPReferralQtyUsed]=@EAPReferralQtyUsed, [ReferralATAPSNo]=@ReferralATAPSNo, [ReferralOrderNo]=@ReferralOrderNo, " & _
            "[InsuranceTypeID]=@InsuranceTypeID, [ReferrerGUID]=@ReferrerGUID, [ReferralReasonGUID]=@ReferralReasonGUID " & _
            " WHERE [ReferralGUID] = @ReferralGUID", False)

        ' In this parameter list the key comes last, matching its place in the WHERE clause, so it
        ' takes index 13 while the SET columns take 0 to 12.
        If (cmd.IDbCommand.Parameters.Count = 0) Then
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDetails", System.Data.DbType.AnsiString))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDate", System.Data.DbType.Date))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDurationMonths", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralDurationNoOfVisits", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@IsCurrentReferral", System.Data.DbType.Boolean))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@EAPReferralNumber", System.Data.DbType.AnsiString, 50))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@EAPReferralQtyUsed", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralATAPSNo", System.Data.DbType.AnsiString, 50))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralOrderNo", System.Data.DbType.AnsiString, 50))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@InsuranceTypeID", System.Data.DbType.Int32))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferrerGUID", System.Data.DbType.Guid))
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
            ' @ReferralGUID is added last so it lines up with SetParameterGuid(13, ...) below.
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralGUID", System.Data.DbType.Guid))

        End If

        cmd.ErrorMask = cmd.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)

        cmd.SetParameterGuid(0, rowReferral("ClientGUID"))
        cmd.SetParameter(1, rowReferral("ReferralDetails"))
        cmd.SetParameterDateObject(2, rowReferral("ReferralDate"))
        cmd.SetParameter(3, rowReferral("ReferralDurationMonths"))
        cmd.SetParameter(4, rowReferral("ReferralDurationNoOfVisits"))
        cmd.SetParameter(5, rowReferral("IsCurrentReferral"))
        cmd.SetParameter(6, rowReferral("EAPReferralNumber"))
        cmd.SetParameter(7, rowReferral("EAPReferralQtyUsed"))
        cmd.SetParameter(8, rowReferral("ReferralATAPSNo"))
        cmd.SetParameter(9, rowReferral("ReferralOrderNo"))
        cmd.SetParameter(10, rowReferral("InsuranceTypeID"))
        cmd.SetParameterGuid(11, rowReferral("ReferrerGUID"))
        cmd.SetParameterGuid(12, rowReferral("ReferralReasonGUID"))
        ' The key value comes from the row's current version, so it must be the same ReferralGUID
        ' that the record has in the database.
        cmd.SetParameterGuid(13, rowReferral("ReferralGUID"))

        cmd.ExecuteStmt()

        ' An update has no duplicate-key check. Only a foreign-key error is examined, and it goes
        ' through the same parent-table probes as an insert.
        If cmd.ForeignKeyError Then
            CheckIntegrityErrorsReferral()
        End If

        ' "U" marks an update in the log, matching "I" for insert and "D" for delete.
        Logger.Log("Referral", "U", rowReferral)

        OnReferralUpdated(New ClientDetailsDataAdapter.ReferralEventArgs(rowReferral, System.Data.StatementType.Update))

    End Sub

    ''' <summary>
    ''' Deletes the record matching rowReferral's ReferralGUID, then marks the in-memory row
    ''' deleted.
    ''' </summary>
    Private Sub DeleteReferral()

        Dim cmd As ReadWriteCommand

        ' Gx_mode is set to Delete here directly, not derived from the row state.
        Gx_mode = System.Data.StatementType.Delete

        ' The remaining count is recomputed so that the row handed to the logger and to event
        ' handlers carries a current value.
        OnDeleteControlsReferral()

        AfterConfirmReferral()

        ' The delete matches on the key alone. No other column takes part in the WHERE clause.
        cmd = connDefault.GetCommand("DELETE FROM [Referral]  WHERE [ReferralGUID] = @ReferralGUID", False)

        If (cmd.IDbCommand.Parameters.Count = 0) Then
            cmd.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@ReferralGUID", System.Data.DbType.Guid))

        End If

        cmd.ErrorMask = cmd.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)

        cmd.SetParameterGuid(0, rowReferral("ReferralGUID"))

        cmd.ExecuteStmt()

        ' For a delete, a foreign-key error goes straight to the generic "refinterror" exception,
        ' without the parent-table probes used by insert and update.
        If cmd.ForeignKeyError Then
            Throw New ClientDetailsDataAdapter.ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
        End If

        ' Logging and the event come before rowReferral.Delete(), so the logger and event handlers
        ' still get a row whose values can be read.
        Logger.Log("Referral", "D", rowReferral)

        OnReferralUpdated(New ClientDetailsDataAdapter.ReferralEventArgs(rowReferral, System.Data.StatementType.Delete))

        ' Only the in-memory row is marked deleted here. The database record was already removed
        ' by the statement above.
        rowReferral.Delete()

        sMode60 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete

        Gx_mode = sMode60

    End Sub

    '*******************************************************************************
    ' Load extended data before deleting this row
    '*******************************************************************************
    Private Sub OnDeleteControlsReferral()

        If Not rowReferral.IsReferralDurationNoOfVisitsNull _
        AndAlso Not rowReferral.IsEAPReferralQtyUsedNull Then
            rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits _
                - rowReferral.EAPReferralQtyUsed
        End If

    End Sub

    '*******************************************************************************
    ' Start scanning on the Referral table
    '*******************************************************************************
    Private Sub ScanStartReferral()

        ' The result set holds every referral for the client, newest ReferralDate first, read WITH
        ' (NOLOCK). The command and its reader are kept in fields so ScanLoadReferral can go on
        ' reading them.
        cmReferralSelect2 = connDefault.GetCommand("SELECT [ClientGUID], [ReferralGUID], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralDurationNoOfVisits], [IsCurrentReferral], [EAPReferralNumber], [EAPReferralQtyUsed], [ReferralATAPSNo], [ReferralOrderNo], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID] FROM [Referral] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ORDER BY [ReferralDate] DESC ", False)
        If cmReferralSelect2.IDbCommand.Parameters.Count = 0 Then
            cmReferralSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        ' The client comes from the current rowReferral, so rowReferral must already hold a row
        ' with ClientGUID set before this is called.
        cmReferralSelect2.SetParameterGuid(0, rowReferral("ClientGUID"))

        ReferralSelect2 = cmReferralSelect2.FetchData()
        ' RcdFound60 is reset to 0 before loading begins, so the scan that follows starts with no
        ' record counted as found.
        RcdFound60 = 0
        ScanLoadReferral()
    End Sub
#End Region

#End Region

End Class
End Namespace
