' Writes a client's email and phone child rows to a SQL Server Compact database, reads them back,
' and prepares phone and address rows before they are written. Every write method runs in the same
' order: validate the keys where a check exists, raise the Updating event, run a
' positional-parameter INSERT, UPDATE or DELETE matched on the row's own GUID, log the row and
' raise the Updated event. Reads use a Start, Next or Skip, Load, End sequence over an open reader
' that fills the current row field (rowEmail or rowPhone), and RcdFound32 or RcdFound54 shows
' whether the last step found a record. Gx_mode carries the current statement type between steps,
' and the m__ original-value fields are shared by the phone and address readers.
Option Strict Off
Option Explicit On

Imports Deklarit.Utils

Namespace MPBF.SQLCE
Partial Public Class ClientDetailsDataAdapter
	Implements System.Data.IDataAdapter, IClientDetailsDataAdapter






	''' <summary>
	''' Inserts rowEmail as a new Email record. Validation runs first, so an invalid row throws
	''' before the Updating event fires or any SQL runs.
	''' </summary>
	Private Sub InsertEmail()
		CheckExtendedTableEmail()

		AfterConfirmEmail()
		Dim cmInsert As Deklarit.Data.ReadWriteCommand
		cmInsert = connDefault.GetNewCommand("INSERT INTO [Email] ([ClientGUID], [EmailGUID], [PrimaryEmail], [EmailAddress]) VALUES (?, ?, ?, ?)", False)
		' Parameters are declared only when the command has none yet, so a command that already
		' has its list does not get a second set. The order must match the four ? placeholders,
		' because values are later set by index.
		If (cmInsert.IDbCommand.Parameters.Count = 0) Then
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EmailGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PrimaryEmail", System.Data.SqlDbType.Bit))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EmailAddress", System.Data.SqlDbType.NVarChar, 50))
		End If
		' Adding NotUniqueButContinue lets ExecuteStmt return on a unique-key clash instead of
		' failing, so the DupKey check below can raise the typed EmailDuplicateKeyException.
		cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.NotUniqueButContinue
		cmInsert.SetParameterGuid(0, rowEmail("ClientGUID"))
		cmInsert.SetParameterGuid(1, rowEmail("EmailGUID"))
		cmInsert.SetParameter(2, rowEmail("PrimaryEmail"))
		cmInsert.SetParameterString(3, rowEmail("EmailAddress"))
		cmInsert.ExecuteStmt()

		If cmInsert.DupKey Then
			Throw New EmailDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		' The log entry and the Updated event come only after the statement ran without a
		' duplicate key, so listeners never see a rejected insert reported as done.
		Logger.Log("Email", "I", rowEmail)

		OnEmailUpdated(New EmailEventArgs(rowEmail, Global.System.Data.StatementType.Insert))
	End Sub

	''' <summary>
	''' Updates the Email record whose EmailGUID matches rowEmail. The GUID is only the match key,
	''' while ClientGUID is rewritten and can move the email to another client.
	''' </summary>
	Private Sub UpdateEmail()
		CheckExtendedTableEmail()


		AfterConfirmEmail()
		Dim cmUpdate As Deklarit.Data.ReadWriteCommand
		cmUpdate = connDefault.GetNewCommand("UPDATE [Email] SET [ClientGUID]=?, [PrimaryEmail]=?, [EmailAddress]=?  WHERE [EmailGUID] = ?", False)
		' In this UPDATE the EmailGUID parameter is declared last because it fills the WHERE
		' placeholder. Index 3 below must stay in step with that position.
		If (cmUpdate.IDbCommand.Parameters.Count = 0) Then
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PrimaryEmail", System.Data.SqlDbType.Bit))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EmailAddress", System.Data.SqlDbType.NVarChar, 50))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EmailGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmUpdate.SetParameterGuid(0, rowEmail("ClientGUID"))
		cmUpdate.SetParameter(1, rowEmail("PrimaryEmail"))
		cmUpdate.SetParameterString(2, rowEmail("EmailAddress"))
		cmUpdate.SetParameterGuid(3, rowEmail("EmailGUID"))
		cmUpdate.ExecuteStmt()

		Logger.Log("Email", "U", rowEmail)

		OnEmailUpdated(New EmailEventArgs(rowEmail, Global.System.Data.StatementType.Update))
	End Sub

	''' <summary>
	''' Deletes the Email record for rowEmail's EmailGUID, then marks the in-memory row deleted.
	''' Gx_mode is set to Delete first so the Updating event reports a delete.
	''' </summary>
	Private Sub DeleteEmail()

		Gx_mode = Global.System.Data.StatementType.Delete
		AfterConfirmEmail()
		Dim cmUpdate As Deklarit.Data.ReadWriteCommand
		cmUpdate = connDefault.GetNewCommand("DELETE FROM [Email]  WHERE [EmailGUID] = ?", False)
		If (cmUpdate.IDbCommand.Parameters.Count = 0) Then
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EmailGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmUpdate.SetParameterGuid(0, rowEmail("EmailGUID"))
		cmUpdate.ExecuteStmt()

		' Logging and the Updated event happen before rowEmail.Delete(), so handlers still read
		' the row's current values rather than a row marked deleted.
		Logger.Log("Email", "D", rowEmail)
		OnEmailUpdated(New EmailEventArgs(rowEmail, Global.System.Data.StatementType.Delete))
		rowEmail.Delete()
		sMode32 = Gx_mode
		Gx_mode = Global.System.Data.StatementType.Delete
		Gx_mode = sMode32

	End Sub

	''' <summary>
	''' Opens a reader over every Email record of the client in rowEmail's ClientGUID, ordered by
	''' EmailGUID, and loads the first one into rowEmail. ScanEndEmail must be called afterwards to
	''' close the reader.
	''' </summary>
	Private Sub ScanStartEmail()

		cmEmailSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID], [EmailGUID], [PrimaryEmail], [EmailAddress] FROM [Email] WHERE [ClientGUID] = ? ORDER BY [EmailGUID] ", False)
		If (cmEmailSelect1.IDbCommand.Parameters.Count = 0) Then
			cmEmailSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmEmailSelect1.SetParameterGuid(0, rowEmail("ClientGUID"))
		EmailSelect1 = cmEmailSelect1.FetchData()
		' RcdFound32 is reset before loading, so it ends as 1 only if ScanLoadEmail finds a
		' current row. It stays 0 when the client has no emails.
		RcdFound32 = 0
		ScanLoadEmail()
	End Sub

	''' <summary>
	''' Advances the reader and copies the next record into rowEmail. HasMoreRows is stored on the
	''' command because ScanLoadEmail reads it from there.
	''' </summary>
	Private Sub ScanNextEmail()

		cmEmailSelect1.HasMoreRows = EmailSelect1.Read()
		RcdFound32 = 0
		ScanLoadEmail()
	End Sub

	''' <summary>
	''' Moves the reader forward like ScanNextEmail but copies no columns, so rowEmail keeps its
	''' previous values and only RcdFound32 shows whether a record exists.
	''' </summary>
	Private Sub SkipNextEmail()

		cmEmailSelect1.HasMoreRows = EmailSelect1.Read()
		RcdFound32 = 0
		If cmEmailSelect1.HasMoreRows Then
			RcdFound32 = 1
		End If
	End Sub

	''' <summary>
	''' Copies reader columns 1 to 3 into rowEmail. Column 0 (ClientGUID) is skipped because the
	''' query filtered on the ClientGUID already in rowEmail.
	''' </summary>
	Private Sub ScanLoadEmail()

		Gx_mode = Global.System.Data.StatementType.Select
		If (cmEmailSelect1.HasMoreRows) Then
			RcdFound32 = 1
			rowEmail("EmailGUID") = dsDefault.Db.GetGuidNE(EmailSelect1, 1)
			rowEmail("PrimaryEmail") = dsDefault.Db.GetBoolean(EmailSelect1, 2)
			rowEmail("EmailAddress") = dsDefault.Db.GetStringNE(EmailSelect1, 3)
		End If
	End Sub

	Private Sub ScanEndEmail()
		EmailSelect1.Close()
	End Sub

	''' <summary>
	''' Raises the Updating event with the current Gx_mode, so the insert, update and delete methods
	''' depend on Gx_mode being right before they call this.
	''' </summary>
	Private Sub AfterConfirmEmail()
		OnEmailUpdating(New EmailEventArgs(rowEmail, Gx_mode))
	End Sub

	''' <summary>
	''' Appends rowEmail to the Email table of ClientDetailsSet.
	''' </summary>
	Private Sub AddRowEmail()

		ClientDetailsSet.Email.AddEmailRow(rowEmail)
	End Sub



	Private Sub LoadRowPhone()

		AddRowPhone()

	End Sub

	''' <summary>
	''' Prepares rowPhone for writing. It derives Gx_mode from the row state and captures each
	''' column's value into the shared m__ fields.
	''' </summary>
	Private Sub ReadRowPhone()

		Gx_mode = Mode.FromRowState(rowPhone.RowState)
		' An Added row has no Original version to read, so its current values stand in as the
		' originals. For Modified, Unchanged or Deleted rows the Original version is used.
		If rowPhone.RowState <> Global.System.Data.DataRowState.Added Then
			m__ClientGUIDOriginal = rowPhone("ClientGUID", Global.System.Data.DataRowVersion.Original)
			m__PrimaryPhoneOriginal = rowPhone("PrimaryPhone", Global.System.Data.DataRowVersion.Original)
			m__PhoneNoOriginal = rowPhone("PhoneNo", Global.System.Data.DataRowVersion.Original)
			m__PhoneExtensionOriginal = rowPhone("PhoneExtension", Global.System.Data.DataRowVersion.Original)
			m__PhoneNotesOriginal = rowPhone("PhoneNotes", Global.System.Data.DataRowVersion.Original)
			m__PhoneTypeGUIDOriginal = rowPhone("PhoneTypeGUID", Global.System.Data.DataRowVersion.Original)
		Else
			m__ClientGUIDOriginal = rowPhone("ClientGUID")
			m__PrimaryPhoneOriginal = rowPhone("PrimaryPhone")
			m__PhoneNoOriginal = rowPhone("PhoneNo")
			m__PhoneExtensionOriginal = rowPhone("PhoneExtension")
			m__PhoneNotesOriginal = rowPhone("PhoneNotes")
			m__PhoneTypeGUIDOriginal = rowPhone("PhoneTypeGUID")
		End If

		' The deleted flag is stored in _Gxremove137 before rowPhone may be replaced by a clone,
		' because the clone no longer carries the Deleted state.
		_Gxremove137 = rowPhone.RowState = Global.System.Data.DataRowState.Deleted
		'If the row is deleted, restore the original fields from the
		'deleted row. This is unavoidable because the DataSet "impoverishes"
		'a row when it's deleted. In the server, the row will be physically 
		'erased so we don't care.
		If _Gxremove137 Then
			rowPhone = CType(DataSetUtil.CloneOriginalDataRow(rowPhone), ClientDetailsDataSet.PhoneRow)
		End If

	End Sub

	''' <summary>
	''' Rejects a phone row whose ClientGUID, PhoneGUID or PhoneTypeGUID equals Guid.Empty. The
	''' field label is put into the "notnullempty" resource message.
	''' </summary>
	Private Sub CheckExtendedTablePhone()


		If Guid.Empty.Equals(rowPhone.ClientGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
		End If
		If Guid.Empty.Equals(rowPhone.PhoneGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone GUID"))
		End If
		If Guid.Empty.Equals(rowPhone.PhoneTypeGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone Type GUID"))
		End If
	End Sub

	''' <summary>
	''' Runs only after a write has reported a foreign-key error, and it always throws. If no
	''' PhoneType row has the row's PhoneTypeGUID it throws PhoneTypeForeignKeyNotFoundException;
	''' otherwise it throws the general ForeignKeyNotFoundException.
	''' </summary>
	Private Sub CheckIntegrityErrorsPhone()

		Dim cmVerifyParent As Deklarit.Data.ReadWriteCommand
		Dim readerVerifyParent As Global.System.Data.IDataReader
		cmVerifyParent = connDefault.GetNewCommand("SELECT [PhoneTypeGUID] FROM [PhoneType] WHERE [PhoneTypeGUID] = ? ", False)
		If (cmVerifyParent.IDbCommand.Parameters.Count = 0) Then
			cmVerifyParent.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmVerifyParent.SetParameterGuid(0, rowPhone("PhoneTypeGUID"))
		readerVerifyParent = cmVerifyParent.FetchData()
		If Not (cmVerifyParent.HasMoreRows) Then
			' The reader is closed before each throw, so the verify query leaves no open reader
			' behind either way.
			readerVerifyParent.Close()
			Throw New PhoneTypeForeignKeyNotFoundException(String.Format(Global.System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Phone Type")))
		End If

		readerVerifyParent.Close()
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Inserts rowPhone. Two error flags are masked so the duplicate key is checked before any
	''' foreign-key fault: a duplicate PhoneGUID throws PhoneDuplicateKeyException, and a
	''' foreign-key failure throws from CheckIntegrityErrorsPhone.
	''' </summary>
	Private Sub InsertPhone()
		CheckExtendedTablePhone()

		AfterConfirmPhone()
		Dim cmInsert As Deklarit.Data.ReadWriteCommand
		cmInsert = connDefault.GetNewCommand("INSERT INTO [Phone] ([ClientGUID], [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [PhoneTypeGUID]) VALUES (?, ?, ?, ?, ?, ?, ?)", False)
		' Parameter order and types must match the seven placeholders. PhoneNo and PhoneExtension
		' are sized to 15 characters and PhoneNotes is NText.
		If (cmInsert.IDbCommand.Parameters.Count = 0) Then
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PrimaryPhone", System.Data.SqlDbType.Bit))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneNo", System.Data.SqlDbType.NVarChar, 15))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneExtension", System.Data.SqlDbType.NVarChar, 15))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneNotes", System.Data.SqlDbType.NText))
			cmInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.NotUniqueButContinue
		cmInsert.SetParameterGuid(0, rowPhone("ClientGUID"))
		cmInsert.SetParameterGuid(1, rowPhone("PhoneGUID"))
		cmInsert.SetParameter(2, rowPhone("PrimaryPhone"))
		cmInsert.SetParameter(3, rowPhone("PhoneNo"))
		cmInsert.SetParameter(4, rowPhone("PhoneExtension"))
		cmInsert.SetParameter(5, rowPhone("PhoneNotes"))
		cmInsert.SetParameterGuid(6, rowPhone("PhoneTypeGUID"))
		cmInsert.ExecuteStmt()
		If cmInsert.DupKey Then
			Throw New PhoneDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		If cmInsert.ForeignKeyError Then
			CheckIntegrityErrorsPhone()
		End If
		Logger.Log("Phone", "I", rowPhone)

		OnPhoneUpdated(New PhoneEventArgs(rowPhone, Global.System.Data.StatementType.Insert))
	End Sub

	''' <summary>
	''' Updates the Phone record matched by PhoneGUID. A foreign-key failure, such as a
	''' PhoneTypeGUID with no parent, is turned into the typed exception by
	''' CheckIntegrityErrorsPhone before the row is logged.
	''' </summary>
	Private Sub UpdatePhone()
		CheckExtendedTablePhone()


		AfterConfirmPhone()
		Dim cmUpdate As Deklarit.Data.ReadWriteCommand
		cmUpdate = connDefault.GetNewCommand("UPDATE [Phone] SET [ClientGUID]=?, [PrimaryPhone]=?, [PhoneNo]=?, [PhoneExtension]=?, [PhoneNotes]=?, [PhoneTypeGUID]=?  WHERE [PhoneGUID] = ?", False)
		If (cmUpdate.IDbCommand.Parameters.Count = 0) Then
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PrimaryPhone", System.Data.SqlDbType.Bit))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneNo", System.Data.SqlDbType.NVarChar, 15))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneExtension", System.Data.SqlDbType.NVarChar, 15))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneNotes", System.Data.SqlDbType.NText))
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
			' PhoneGUID is declared last because it fills the WHERE placeholder, matching index 6
			' below.
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmUpdate.SetParameterGuid(0, rowPhone("ClientGUID"))
		cmUpdate.SetParameter(1, rowPhone("PrimaryPhone"))
		cmUpdate.SetParameter(2, rowPhone("PhoneNo"))
		cmUpdate.SetParameter(3, rowPhone("PhoneExtension"))
		cmUpdate.SetParameter(4, rowPhone("PhoneNotes"))
		cmUpdate.SetParameterGuid(5, rowPhone("PhoneTypeGUID"))
		cmUpdate.SetParameterGuid(6, rowPhone("PhoneGUID"))
		cmUpdate.ExecuteStmt()
		If cmUpdate.ForeignKeyError Then
			CheckIntegrityErrorsPhone()
		End If
		Logger.Log("Phone", "U", rowPhone)

		OnPhoneUpdated(New PhoneEventArgs(rowPhone, Global.System.Data.StatementType.Update))
	End Sub

	''' <summary>
	''' Deletes the Phone record by PhoneGUID and then marks rowPhone deleted. The steps run in the
	''' same order as DeleteEmail, so handlers see the row before it is marked.
	''' </summary>
	Private Sub DeletePhone()

		Gx_mode = Global.System.Data.StatementType.Delete
		AfterConfirmPhone()
		Dim cmUpdate As Deklarit.Data.ReadWriteCommand
		cmUpdate = connDefault.GetNewCommand("DELETE FROM [Phone]  WHERE [PhoneGUID] = ?", False)
		If (cmUpdate.IDbCommand.Parameters.Count = 0) Then
			cmUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PhoneGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cmUpdate.SetParameterGuid(0, rowPhone("PhoneGUID"))
		cmUpdate.ExecuteStmt()

		Logger.Log("Phone", "D", rowPhone)
		OnPhoneUpdated(New PhoneEventArgs(rowPhone, Global.System.Data.StatementType.Delete))
		rowPhone.Delete()
		sMode54 = Gx_mode
		Gx_mode = Global.System.Data.StatementType.Delete
		Gx_mode = sMode54

	End Sub

	''' <summary>
	''' Opens a reader over the client's Phone records ordered by PhoneGUID and loads the first into
	''' rowPhone. ScanNextPhone or SkipNextPhone advance it, and ScanEndPhone closes it.
	''' </summary>
	Private Sub ScanStartPhone()

		cmPhoneSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID], [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [PhoneTypeGUID] FROM [Phone] WHERE [ClientGUID] = ? ORDER BY [PhoneGUID] ", False)
		If (cmPhoneSelect1.IDbCommand.Parameters.Count = 0) Then
			cmPhoneSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmPhoneSelect1.SetParameterGuid(0, rowPhone("ClientGUID"))
		PhoneSelect1 = cmPhoneSelect1.FetchData()
		RcdFound54 = 0
		ScanLoadPhone()
	End Sub

	''' <summary>
	''' Advances to the next phone record and loads it. RcdFound54 is 0 once the reader is
	''' exhausted.
	''' </summary>
	Private Sub ScanNextPhone()

		cmPhoneSelect1.HasMoreRows = PhoneSelect1.Read()
		RcdFound54 = 0
		ScanLoadPhone()
	End Sub

	''' <summary>
	''' Advances without copying columns, so only RcdFound54 reflects whether another phone record
	''' exists.
	''' </summary>
	Private Sub SkipNextPhone()

		cmPhoneSelect1.HasMoreRows = PhoneSelect1.Read()
		RcdFound54 = 0
		If cmPhoneSelect1.HasMoreRows Then
			RcdFound54 = 1
		End If
	End Sub

	''' <summary>
	''' Copies reader columns 1 to 6 into rowPhone. ClientGUID at column 0 is left as the filter
	''' value already held in rowPhone.
	''' </summary>
	Private Sub ScanLoadPhone()

		Gx_mode = Global.System.Data.StatementType.Select
		If (cmPhoneSelect1.HasMoreRows) Then
			RcdFound54 = 1
			rowPhone("PhoneGUID") = dsDefault.Db.GetGuidNE(PhoneSelect1, 1)
			rowPhone("PrimaryPhone") = dsDefault.Db.GetBoolean(PhoneSelect1, 2)
			rowPhone("PhoneNo") = dsDefault.Db.GetString(PhoneSelect1, 3)
			rowPhone("PhoneExtension") = dsDefault.Db.GetString(PhoneSelect1, 4)
			rowPhone("PhoneNotes") = dsDefault.Db.GetString(PhoneSelect1, 5)
			rowPhone("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(PhoneSelect1, 6)
		End If
	End Sub

	Private Sub ScanEndPhone()
		PhoneSelect1.Close()
	End Sub

	''' <summary>
	''' Raises the Phone Updating event with the current Gx_mode. This is the hook every phone
	''' insert, update and delete fires before its SQL runs.
	''' </summary>
	Private Sub AfterConfirmPhone()
		OnPhoneUpdating(New PhoneEventArgs(rowPhone, Gx_mode))
	End Sub

	''' <summary>
	''' Appends rowPhone to the Phone table of ClientDetailsSet.
	''' </summary>
	Private Sub AddRowPhone()

		ClientDetailsSet.Phone.AddPhoneRow(rowPhone)
	End Sub



	Private Sub LoadRowAddress()

		AddRowAddress()

	End Sub

	''' <summary>
	''' Does for rowAddress what ReadRowPhone does for phones. It writes to the same
	''' m__ClientGUIDOriginal field, so the value left there comes from whichever ReadRow method ran
	''' last.
	''' </summary>
	Private Sub ReadRowAddress()

		Gx_mode = Mode.FromRowState(rowAddress.RowState)
		' An Added row has no Original version, so its current values are used as the originals
		' instead.
		If rowAddress.RowState <> Global.System.Data.DataRowState.Added Then
			m__ClientGUIDOriginal = rowAddress("ClientGUID", Global.System.Data.DataRowVersion.Original)
			m__AddressLine1Original = rowAddress("AddressLine1", Global.System.Data.DataRowVersion.Original)
			m__AddressLine2Original = rowAddress("AddressLine2", Global.System.Data.DataRowVersion.Original)
			m__AddressTypeGUIDOriginal = rowAddress("AddressTypeGUID", Global.System.Data.DataRowVersion.Original)
			m__PostcodeGUIDOriginal = rowAddress("PostcodeGUID", Global.System.Data.DataRowVersion.Original)
		Else
			m__ClientGUIDOriginal = rowAddress("ClientGUID")
			m__AddressLine1Original = rowAddress("AddressLine1")
			m__AddressLine2Original = rowAddress("AddressLine2")
			m__AddressTypeGUIDOriginal = rowAddress("AddressTypeGUID")
			m__PostcodeGUIDOriginal = rowAddress("PostcodeGUID")
		End If

		' The deleted flag is kept in _Gxremove130 before rowAddress may be swapped for a clone of
		' its original values.
		_Gxremove130 = rowAddress.RowState = Global.System.Data.DataRowState.Deleted
		'If the row is deleted, restore the original fields from the
		'deleted row. This is unavoidable because the DataSet "impoverishes"
		'a row when it's deleted. In the server, the row will be physically 
		'erased so we don't care.
		If _Gxremove130 Then
			rowAddress = CType(DataSetUtil.CloneOriginalDataRow(rowAddress), ClientDetailsDataSet.AddressRow)
		End If

	End Sub

End Class

End Namespace
