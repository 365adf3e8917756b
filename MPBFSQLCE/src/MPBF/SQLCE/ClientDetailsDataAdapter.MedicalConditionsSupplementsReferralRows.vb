' Writes and reloads a client's medical-condition, supplement and referral child rows held in
' ClientDetailsSet, using a SQL Server Compact connection held in connDefault. Each write method
' checks the current row and raises an Updating event. It then runs one statement with positional
' parameters, turns duplicate-key and foreign-key results into exceptions, and raises an Updated
' event. Reads use a cursor: ScanStart opens a reader filtered by ClientGUID and loads the first
' record, ScanNext moves on, SkipNext advances without copying and ScanEnd closes the reader. All
' of these share the per-table current-row fields, Gx_mode and the RcdFound and m__...Original
' fields.
Option Strict Off

Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources
Imports System.Globalization

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE
Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IClientDetailsDataAdapter

#Region "Command methods"


    ''' <summary>
    ''' Runs the row checks and the Updating event before any write, so a handler sees the row
    ''' before the database changes. A duplicate key throws before the Updated event is raised.
    ''' </summary>
    Private Sub InsertClientmedicalconditions()
        CheckExtendedTableClientmedicalconditions()
        AfterConfirmClientmedicalconditions()
        
        Dim cmInsert = connDefault.GetNewCommand( "INSERT INTO [ClientMedicalConditions] ([ClientGUID], [ClientMedicalConditionGUID], [MedicalConditionGUID]) VALUES (?, ?, ?)", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them does not get a second set.
        If cmInsert.IDbCommand.Parameters.Count = 0 Then
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID",SqlDbType.UniqueIdentifier))
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicalConditionGUID",SqlDbType.UniqueIdentifier))
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("MedicalConditionGUID",SqlDbType.UniqueIdentifier))
        End If
        
        ' These mask bits go with the later DupKey and ForeignKeyError checks, which turn those
        ' outcomes into the exceptions below.
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.DuplicateKey
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.InsertForeignKeyNotFound
        
        ' Values bind by position to the ? markers, so their order must follow the column list in
        ' the INSERT text.
        cmInsert.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
		cmInsert.SetParameterGuid(1, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		cmInsert.SetParameter(2, rowClientMedicalConditions("MedicalConditionGUID"))
		
		
		cmInsert.ExecuteStmt()
        If cmInsert.DupKey Then
            Throw New ClientMedicalConditionsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' A missing referenced row is handed to the integrity check, which builds the exception
        ' for this table.
        If cmInsert.ForeignKeyError Then
            CheckIntegrityErrorsClientmedicalconditions()
        End If
        OnClientMedicalConditionsUpdated( New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Insert))
		
		
	End Sub
	
    Private Sub UpdateClientmedicalconditions()
        CheckExtendedTableClientmedicalconditions()
        AfterConfirmClientmedicalconditions()

        ' The key ClientMedicalConditionGUID is only matched in WHERE and never changed, so an
        ' update cannot move a row to a new key.
        Dim cmUpdate = connDefault.GetNewCommand( "UPDATE [ClientMedicalConditions] SET [ClientGUID]=?, [MedicalConditionGUID]=?  WHERE [ClientMedicalConditionGUID] = ?", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID",SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("MedicalConditionGUID",SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicalConditionGUID",SqlDbType.UniqueIdentifier))
        End If
        
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.DuplicateKey Or ErrorMask.ForeignKey
        
        ' Index 2 is the WHERE key; the SET columns come first, so reordering the SQL means
        ' reordering these calls too.
        cmUpdate.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
		cmUpdate.SetParameter(1, rowClientMedicalConditions("MedicalConditionGUID"))
		cmUpdate.SetParameterGuid(2, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		
		
		cmUpdate.ExecuteStmt()
        ' After the update only the foreign-key result is checked; the Updated event follows
        ' whenever nothing was thrown.
        If cmUpdate.ForeignKeyError Then
            CheckIntegrityErrorsClientmedicalconditions()
        End If
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Update))
    End Sub
	
    ''' <summary>
    ''' Sets Gx_mode to Delete so the Updating event reports a delete. Unlike insert and update, no
    ''' row checks run first.
    ''' </summary>
    Private Sub DeleteClientmedicalconditions()
		Gx_mode=StatementType.Delete
        AfterConfirmClientmedicalconditions()

        Dim cmDelete = connDefault.GetNewCommand( "DELETE FROM [ClientMedicalConditions]  WHERE [ClientMedicalConditionGUID] = ?", False)
        If cmDelete.IDbCommand.Parameters.Count = 0 Then
            cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicalConditionGUID",SqlDbType.UniqueIdentifier))
        End If
        
        cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.DuplicateKey
        
        cmDelete.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
		
		
		cmDelete.ExecuteStmt()
        ' Updated is raised before rowClientMedicalConditions.Delete(), while the row's current
        ' values can still be read by handlers.
        OnClientMedicalConditionsUpdated( New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Delete))
        rowClientMedicalConditions.Delete()
        ' Gx_mode is saved and put back around the middle assignment, so on exit it holds the
        ' value it had after the event handlers ran.
        sMode22 = Gx_mode
        Gx_mode = StatementType.Delete
        Gx_mode = sMode22
    End Sub


    Private Sub ScanStartClientmedicalconditions()
        ' Rows are ordered by their own GUID, so repeated scans of the same client visit records
        ' in the same order.
        cmClientMedicalConditionsSelect1 = connDefault.GetNewCommand( "SELECT [ClientGUID], [ClientMedicalConditionGUID], [MedicalConditionGUID] FROM [ClientMedicalConditions] WHERE [ClientGUID] = ? ORDER BY [ClientMedicalConditionGUID] ", False)
        If cmClientMedicalConditionsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID",SqlDbType.UniqueIdentifier))
        End If
		
		' The filter comes from the current row, so the caller must set
		' rowClientMedicalConditions.ClientGUID before starting the scan.
		cmClientMedicalConditionsSelect1.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
		ClientMedicalConditionsSelect1 = cmClientMedicalConditionsSelect1.FetchData()
		' RcdFound22 is reset and then set to 1 by ScanLoadClientmedicalconditions only if the
		' reader returned a first record.
		RcdFound22=0
		ScanLoadClientmedicalconditions()

	End Sub
	
	''' <summary>
	''' Advances the open reader and copies the next record into the current row; RcdFound22 ends as
	''' 0 when the reader is exhausted.
	''' </summary>
	Private Sub ScanNextClientmedicalconditions()
        cmClientMedicalConditionsSelect1.HasMoreRows = ClientMedicalConditionsSelect1.Read()
        RcdFound22=0
		ScanLoadClientmedicalconditions()
	End Sub

	''' <summary>
	''' Advances like ScanNextClientmedicalconditions but copies nothing, only updating RcdFound22.
	''' </summary>
	Private Sub SkipNextClientmedicalconditions()
        cmClientMedicalConditionsSelect1.HasMoreRows = ClientMedicalConditionsSelect1.Read()
        RcdFound22=0
		If cmClientMedicalConditionsSelect1.HasMoreRows Then
			RcdFound22=1
		End If
	End Sub

	Private Sub ScanLoadClientmedicalconditions()
		Gx_mode=StatementType.Select
        ' ClientGUID is not copied back, because every record returned already matches the
        ' ClientGUID used as the filter.
        If cmClientMedicalConditionsSelect1.HasMoreRows Then
            RcdFound22=1

			' Reader ordinals 1 and 2 follow the SELECT column order; ordinal 0 is ClientGUID.
			rowClientMedicalConditions("ClientMedicalConditionGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect1, 1)
			rowClientMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(ClientMedicalConditionsSelect1, 2)
		End If
		
	End Sub

	''' <summary>
	''' Closes the reader opened by ScanStartClientmedicalconditions; it must run after the scan
	''' ends, or the reader stays open.
	''' </summary>
	Private Sub ScanEndClientmedicalconditions()
        ClientMedicalConditionsSelect1.Close()
	
	End Sub
	
	
    Private Sub AfterConfirmClientmedicalconditions()
        OnClientMedicalConditionsUpdating( New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, Gx_mode))
    End Sub

    Private Sub AddRowClientmedicalconditions()
        ClientDetailsSet.ClientMedicalConditions.AddClientMedicalConditionsRow(rowClientMedicalConditions)
    End Sub
	
    ''' <summary>
    ''' Supplement rows need no derived values, so loading is just adding the row to the data set.
    ''' </summary>
    Private Sub LoadRowClientsupplements()
        AddRowClientsupplements()
    End Sub

    ''' <summary>
    ''' Records the row's original values in the shared m__...Original fields and derives Gx_mode
    ''' from its RowState before any write.
    ''' </summary>
    Private Sub ReadRowClientsupplements()
        Gx_mode = Mode.FromRowState(rowClientSupplements.RowState)

        ' Added rows have no Original version in a DataRow, so their current values serve as the
        ' originals.
        If rowClientSupplements.RowState <> DataRowState.Added Then
            m__ClientGUIDOriginal = rowClientSupplements("ClientGUID", DataRowVersion.Original)
            m__SupplementQtyOriginal = rowClientSupplements("SupplementQty", DataRowVersion.Original)
            m__SupplementGUIDOriginal = rowClientSupplements("SupplementGUID", DataRowVersion.Original)

        Else
            m__ClientGUIDOriginal = rowClientSupplements("ClientGUID")
            m__SupplementQtyOriginal = rowClientSupplements("SupplementQty")
            m__SupplementGUIDOriginal = rowClientSupplements("SupplementGUID")
        End If
        
        
        
        ' A deleted row's current values cannot be read, so a copy built from its original values
        ' takes its place for the delete that follows.
        _Gxremove163 = rowClientSupplements.RowState = DataRowState.Deleted
        If _Gxremove163 Then
            rowClientSupplements = CType(DataSetUtil.CloneOriginalDataRow(rowClientSupplements), ClientDetailsDataSet.ClientSupplementsRow)
        End If
        
    End Sub

    ''' <summary>
    ''' Guid.Empty counts as missing here, so a row whose key fields were never assigned is rejected
    ''' before any SQL runs.
    ''' </summary>
    Private Sub CheckExtendedTableClientsupplements()
        If System.Guid.Empty.Equals(rowClientSupplements.ClientGUID) Then
            Throw New EmptyNotAllowedException(string.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
        
        If System.Guid.Empty.Equals(rowClientSupplements.ClientSupplementGUID) Then
            Throw New EmptyNotAllowedException(string.Format(resourceManager.GetString("notnullempty"), "Client Supplement GUID"))
        End If
        
        If System.Guid.Empty.Equals(rowClientSupplements.SupplementGUID) Then
            Throw New EmptyNotAllowedException(string.Format(resourceManager.GetString("notnullempty"), "Supplement GUID"))
        End If
        
    End Sub

    ''' <summary>
    ''' Always ends in an exception: a specific one if the referenced supplement is absent,
    ''' otherwise a general referential-integrity one.
    ''' </summary>
    Private Sub CheckIntegrityErrorsClientsupplements()
        Dim cmInteg0 = connDefault.GetNewCommand( "SELECT [SupplementGUID] FROM [Supplements] WHERE [SupplementGUID] = ? ", False)
        If cmInteg0.IDbCommand.Parameters.Count = 0 Then
            cmInteg0.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID",SqlDbType.UniqueIdentifier))
        End If
		
        cmInteg0.SetParameterGuid(0, rowClientSupplements("SupplementGUID"))
		Dim readerInteg0 = cmInteg0.FetchData()
		' HasMoreRows is false when no Supplements row has this GUID; the reader is closed before
		' throwing so it is not left open.
		If Not cmInteg0.HasMoreRows Then
            readerInteg0.Close()
			Throw New SupplementsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Supplements")))
        End If
        readerInteg0.Close()
        
        ' Reached when the supplement exists, so the foreign-key failure came from a different
        ' reference such as the client.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub
	
    ''' <summary>
    ''' Same sequence as InsertClientmedicalconditions: checks, Updating event, insert, error
    ''' mapping, then Updated.
    ''' </summary>
    Private Sub InsertClientsupplements()
        CheckExtendedTableClientsupplements()
        AfterConfirmClientsupplements()
        
        Dim cmInsert = connDefault.GetNewCommand( "INSERT INTO [ClientSupplements] ([ClientGUID], [ClientSupplementGUID], [SupplementQty], [SupplementGUID]) VALUES (?, ?, ?, ?)", False)
        If cmInsert.IDbCommand.Parameters.Count = 0 Then
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID",SqlDbType.UniqueIdentifier))
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID",SqlDbType.UniqueIdentifier))
            ' SupplementQty is sent as text of up to 400 characters, not as a number.
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementQty",SqlDbType.NVarChar, 400))
            cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID",SqlDbType.UniqueIdentifier))
        End If
        
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.DuplicateKey
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.InsertForeignKeyNotFound
        
        cmInsert.SetParameterGuid(0, rowClientSupplements("ClientGUID"))
		cmInsert.SetParameterGuid(1, rowClientSupplements("ClientSupplementGUID"))
		' Index 2 is the only non-GUID value, so it uses SetParameter rather than
		' SetParameterGuid.
		cmInsert.SetParameter(2, rowClientSupplements("SupplementQty"))
		cmInsert.SetParameterGuid(3, rowClientSupplements("SupplementGUID"))
		
		
		cmInsert.ExecuteStmt()
        If cmInsert.DupKey Then
            Throw New ClientSupplementsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        If cmInsert.ForeignKeyError Then
            CheckIntegrityErrorsClientsupplements()
        End If
        OnClientSupplementsUpdated( New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Insert))
		
		
	End Sub
	
    Private Sub UpdateClientsupplements()
        CheckExtendedTableClientsupplements()
        AfterConfirmClientsupplements()

        ' ClientSupplementGUID is the WHERE key and is not updated; the other three columns are
        ' overwritten from the current row.
        Dim cmUpdate = connDefault.GetNewCommand( "UPDATE [ClientSupplements] SET [ClientGUID]=?, [SupplementQty]=?, [SupplementGUID]=?  WHERE [ClientSupplementGUID] = ?", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID",SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementQty",SqlDbType.NVarChar, 400))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID",SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID",SqlDbType.UniqueIdentifier))
        End If
        
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.DuplicateKey Or ErrorMask.ForeignKey
        
        cmUpdate.SetParameterGuid(0, rowClientSupplements("ClientGUID"))
		cmUpdate.SetParameter(1, rowClientSupplements("SupplementQty"))
		cmUpdate.SetParameterGuid(2, rowClientSupplements("SupplementGUID"))
		' The key binds last, to match the WHERE marker at the end of the UPDATE text.
		cmUpdate.SetParameterGuid(3, rowClientSupplements("ClientSupplementGUID"))
		
		
		cmUpdate.ExecuteStmt()
        If cmUpdate.ForeignKeyError Then
            CheckIntegrityErrorsClientsupplements()
        End If
        OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Update))
    End Sub
	
    ''' <summary>
    ''' Mirrors DeleteClientmedicalconditions: the Updating event reports Delete, the row is removed
    ''' by ClientSupplementGUID, and no row checks run first.
    ''' </summary>
    Private Sub DeleteClientsupplements()
		Gx_mode=StatementType.Delete
        AfterConfirmClientsupplements()

        Dim cmDelete = connDefault.GetNewCommand( "DELETE FROM [ClientSupplements]  WHERE [ClientSupplementGUID] = ?", False)
        If cmDelete.IDbCommand.Parameters.Count = 0 Then
            cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID",SqlDbType.UniqueIdentifier))
        End If
        
        cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.DuplicateKey
        
        cmDelete.SetParameterGuid(0, rowClientSupplements("ClientSupplementGUID"))
		
		
		cmDelete.ExecuteStmt()
        ' Handlers see the row before rowClientSupplements.Delete() marks it deleted.
        OnClientSupplementsUpdated( New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Delete))
        rowClientSupplements.Delete()
        ' Save and restore leave Gx_mode as the event handlers left it.
        sMode24 = Gx_mode
        Gx_mode = StatementType.Delete
        Gx_mode = sMode24
    End Sub


    Private Sub ScanStartClientsupplements()
        cmClientSupplementsSelect1 = connDefault.GetNewCommand( "SELECT [ClientGUID], [ClientSupplementGUID], [SupplementQty], [SupplementGUID] FROM [ClientSupplements] WHERE [ClientGUID] = ? ORDER BY [ClientSupplementGUID] ", False)
        If cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID",SqlDbType.UniqueIdentifier))
        End If
		
		' The current row's ClientGUID is the filter, so it must be set before the scan starts.
		cmClientSupplementsSelect1.SetParameterGuid(0, rowClientSupplements("ClientGUID"))
		ClientSupplementsSelect1 = cmClientSupplementsSelect1.FetchData()
		RcdFound24=0
		ScanLoadClientsupplements()

	End Sub
	
	Private Sub ScanNextClientsupplements()
        cmClientSupplementsSelect1.HasMoreRows = ClientSupplementsSelect1.Read()
        RcdFound24=0
		ScanLoadClientsupplements()
	End Sub

	''' <summary>
	''' Moves the cursor without overwriting rowClientSupplements; RcdFound24 becomes 1 only if a
	''' record is now current.
	''' </summary>
	Private Sub SkipNextClientsupplements()
        cmClientSupplementsSelect1.HasMoreRows = ClientSupplementsSelect1.Read()
        RcdFound24=0
		If cmClientSupplementsSelect1.HasMoreRows Then
			RcdFound24=1
		End If
	End Sub

	Private Sub ScanLoadClientsupplements()
		Gx_mode=StatementType.Select
        If cmClientSupplementsSelect1.HasMoreRows Then
            RcdFound24=1

			' Ordinals 1 to 3 follow the SELECT list; ordinal 0, ClientGUID, already equals the
			' filter value.
			rowClientSupplements("ClientSupplementGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect1, 1)
			rowClientSupplements("SupplementQty") = dsDefault.Db.GetString(ClientSupplementsSelect1, 2)
			rowClientSupplements("SupplementGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect1, 3)
		End If
		
	End Sub

	''' <summary>
	''' Must pair with ScanStartClientsupplements to release the open reader.
	''' </summary>
	Private Sub ScanEndClientsupplements()
        ClientSupplementsSelect1.Close()
	
	End Sub
	
	
    ''' <summary>
    ''' Raises the Updating event with Gx_mode as set by the caller: ReadRowClientsupplements sets
    ''' it from RowState, while the delete method sets Delete.
    ''' </summary>
    Private Sub AfterConfirmClientsupplements()
        OnClientSupplementsUpdating( New ClientSupplementsEventArgs(rowClientSupplements, Gx_mode))
    End Sub

    Private Sub AddRowClientsupplements()
        ClientDetailsSet.ClientSupplements.AddClientSupplementsRow(rowClientSupplements)
    End Sub
	
    ''' <summary>
    ''' Computes derived referral values before adding the row, so the row enters the data set
    ''' already filled in.
    ''' </summary>
    Private Sub LoadRowReferral()
        OnLoadActionsReferral()
        AddRowReferral()
    End Sub

    ''' <summary>
    ''' Saves the referral's original values into the shared m__...Original fields and sets Gx_mode
    ''' from RowState, like ReadRowClientsupplements.
    ''' </summary>
    Private Sub ReadRowReferral()
        Gx_mode = Mode.FromRowState(rowReferral.RowState)

        ' Added rows have no Original version, so their current values are copied instead.
        If rowReferral.RowState <> DataRowState.Added Then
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
        
        
        
        ' For a deleted referral, a copy built from its original values replaces the row so later
        ' steps can still read its fields.
        _Gxremove148 = rowReferral.RowState = DataRowState.Deleted
        If _Gxremove148 Then
            rowReferral = CType(DataSetUtil.CloneOriginalDataRow(rowReferral), ClientDetailsDataSet.ReferralRow)
        End If
        
    End Sub


    ''' <summary>
    ''' EAPReferralQtyRemaining is only set when both inputs are non-null; otherwise it keeps its
    ''' earlier value.
    ''' </summary>
    Private Sub OnLoadActionsReferral()
        If Not rowReferral.IsReferralDurationNoOfVisitsNull() AndAlso _
            Not rowReferral.IsEAPReferralQtyUsedNull() Then 


            ' Example: ReferralDurationNoOfVisits 10 and EAPReferralQtyUsed 3 give 7 remaining.
            ' Using more visits than allowed gives a negative result.
            rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed 
        End If

    End Sub 


#End Region

End Class
End Namespace
