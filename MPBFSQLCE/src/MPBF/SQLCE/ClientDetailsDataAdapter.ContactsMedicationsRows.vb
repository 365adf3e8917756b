' Handles the Contacts and ClientMedications child tables of the client details adapter, moving
' rows between the typed data set and a SQL Server CE database through Deklarit read-write
' commands. Each child table has a cursor: ScanStart opens a reader filtered by the client GUID
' and loads the first record, ScanNext or SkipNext advance it, and ScanEnd closes it. Every scan
' step writes into the shared row field for its table and sets a found flag to 1 or 0. Writes
' raise an Updating event before the SQL runs and an Updated event after it succeeds.
' LoadRowClient adds the parent row and then loads each child table.
Imports System.Data
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Validator
Imports System.Data.SqlServerCe
Imports Deklarit.Utils
Imports System.Globalization
Imports System.Resources

Namespace MPBF.SQLCE
    Partial Public Class ClientDetailsDataAdapter
        Implements IDataAdapter, IClientDetailsDataAdapter
#Region "Declaration Section"
#End Region

#Region "Child Table Contacts"
        ''' <summary>
        ''' Deletes the contact in rowContacts by its ContactGUID, raising Updating before the SQL
        ''' and Updated after it, and only then marks the data row deleted.
        ''' </summary>
        Private Sub DeleteContacts()
            Gx_mode = StatementType.Delete
            AfterConfirmContacts()
            Dim cmContacts As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Contacts]  WHERE [ContactGUID] = ?", False)
            Dim IDbCommandContacts As IDbCommand = cmContacts.IDbCommand
            ' Parameters are added only when the command has none, so a command that already
            ' carries them is not given a second set.
            If IDbCommandContacts.Parameters.Count = 0 Then
                IDbCommandContacts.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Adds BadDeleteDetection to the command's error mask, on top of any flags it already
            ' has.
            cmContacts.ErrorMask = cmContacts.ErrorMask Or ErrorMask.BadDeleteDetection
            cmContacts.SetParameterGuid(0, rowContacts("ContactGUID"))
            cmContacts.ExecuteStmt()
            ' The event is raised while the row is still current, so handlers can still read its
            ' fields.
            OnContactsUpdated(New ContactsEventArgs(rowContacts, StatementType.Delete))
            rowContacts.Delete()
            ' Gx_mode is saved, overwritten and restored, so it leaves the method as Delete.
            sMode26 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode26
        End Sub
        ''' <summary>
        ''' Opens the contacts cursor for the client in rowContacts, ordered by ContactGUID so rows
        ''' come back in a stable order, and loads the first record straight away.
        ''' </summary>
        Private Sub ScanStartContacts()
            cmContactsSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID], [ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [ContactTypeID], [LetterID] FROM [Contacts] WHERE [ClientGUID] = ? ORDER BY [ContactGUID] ", False)
            Dim IDbCommandContactsSelect1 As IDbCommand = cmContactsSelect1.IDbCommand
            If IDbCommandContactsSelect1.Parameters.Count = 0 Then
                IDbCommandContactsSelect1.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            ' The filter value comes from rowContacts, so ClientGUID must be set on that row
            ' before the scan starts.
            cmContactsSelect1.SetParameterGuid(0, rowContacts("ClientGUID"))
            ContactsSelect1 = cmContactsSelect1.FetchData()
            RcdFound26 = 0
            ScanLoadContacts()
        End Sub
        ''' <summary>
        ''' Advances the reader and copies the next record into rowContacts. With two matching rows,
        ''' ScanStart loads the first and sets RcdFound26 to 1, the first ScanNext loads the second
        ''' and sets it to 1, and the second ScanNext finds Read false, sets RcdFound26 to 0 and
        ''' leaves the row unchanged.
        ''' </summary>
        Private Sub ScanNextContacts()
            cmContactsSelect1.HasMoreRows = ContactsSelect1.Read
            RcdFound26 = 0
            ScanLoadContacts()
        End Sub
        ''' <summary>
        ''' Advances like ScanNextContacts and sets RcdFound26 the same way, but copies no values
        ''' into rowContacts.
        ''' </summary>
        Private Sub SkipNextContacts()
            cmContactsSelect1.HasMoreRows = ContactsSelect1.Read
            RcdFound26 = 0
            If cmContactsSelect1.HasMoreRows Then
                RcdFound26 = 1
            End If
        End Sub
        ''' <summary>
        ''' Sets Gx_mode to Select whether or not a record was found; RcdFound26 is set to 1 only
        ''' when the reader is on a record.
        ''' </summary>
        Private Sub ScanLoadContacts()
            Gx_mode = StatementType.Select
            If cmContactsSelect1.HasMoreRows Then
                RcdFound26 = 1
                ' Ordinals 1 to 6 follow the SELECT column order. Ordinal 0, ClientGUID, is
                ' skipped because the row already holds it as the filter value.
                rowContacts("ContactGUID") = dsDefault.Db.GetGuidNE(ContactsSelect1, 1)
                rowContacts("ContactDate") = dsDefault.Db.GetDateTime(ContactsSelect1, 2)
                rowContacts("ContactTime") = dsDefault.Db.GetDateTime(ContactsSelect1, 3)
                rowContacts("MessageDetail") = dsDefault.Db.GetString(ContactsSelect1, 4)
                rowContacts("ContactTypeID") = dsDefault.Db.GetInt32(ContactsSelect1, 5)
                rowContacts("LetterID") = dsDefault.Db.GetInt32(ContactsSelect1, 6)
            End If
        End Sub
        ''' <summary>
        ''' Closes the reader opened by ScanStartContacts; call it once the scan is finished.
        ''' </summary>
        Private Sub ScanEndContacts()
            ContactsSelect1.Close()
        End Sub
        ''' <summary>
        ''' Raises the Updating event with the current Gx_mode, so callers set the mode before
        ''' calling it.
        ''' </summary>
        Private Sub AfterConfirmContacts()
            OnContactsUpdating(New ContactsEventArgs(rowContacts, Gx_mode))
        End Sub
        ''' <summary>
        ''' Appends rowContacts to the Contacts table of ClientDetailsSet.
        ''' </summary>
        Private Sub AddRowContacts()
            Me.ClientDetailsSet.Contacts.AddContactsRow(rowContacts)
        End Sub
#End Region

#Region "Child Table Client medications"
        Private Sub LoadRowClientmedications()
            AddRowClientmedications()
        End Sub
        ''' <summary>
        ''' Sets Gx_mode from the row's state and records the pre-edit values of ClientGUID,
        ''' MedicationNotes and MedicationGUID.
        ''' </summary>
        Private Sub ReadRowClientmedications()
            Gx_mode = Mode.FromRowState(DirectCast(rowClientMedications, DataRow).RowState)
            ' An Added row has no Original version in ADO.NET, so its current values serve as the
            ' originals. For a Modified row, m__MedicationNotesOriginal holds the notes as they
            ' were loaded, not as they were edited.
            If DirectCast(rowClientMedications, DataRow).RowState <> DataRowState.Added Then
                Me.m__ClientGUIDOriginal = DirectCast(rowClientMedications, DataRow)("ClientGUID", DataRowVersion.Original)
                Me.m__MedicationNotesOriginal = DirectCast(rowClientMedications, DataRow)("MedicationNotes", DataRowVersion.Original)
                Me.m__MedicationGUIDOriginal = DirectCast(rowClientMedications, DataRow)("MedicationGUID", DataRowVersion.Original)
            Else
                Me.m__ClientGUIDOriginal = DirectCast(rowClientMedications, DataRow)("ClientGUID")
                Me.m__MedicationNotesOriginal = DirectCast(rowClientMedications, DataRow)("MedicationNotes")
                Me.m__MedicationGUIDOriginal = DirectCast(rowClientMedications, DataRow)("MedicationGUID")
            End If


            ' A Deleted row has no Current version to read from, so it is replaced by a clone
            ' built from its original values that later steps can still read.
            Me._Gxremove119 = DirectCast(rowClientMedications, DataRow).RowState = DataRowState.Deleted
            If Me._Gxremove119 Then
                rowClientMedications = DirectCast(DataSetUtil.CloneOriginalDataRow(rowClientMedications), ClientDetailsDataSet.ClientMedicationsRow)
            End If
        End Sub
        ''' <summary>
        ''' Rejects a row where any of the three GUIDs equals Guid.Empty. They are checked in order
        ''' ClientGUID, ClientMedicationGUID, MedicationGUID, so only the first empty one is
        ''' reported; the field name is passed into the format string read from the "notnullempty"
        ''' resource.
        ''' </summary>
        Private Sub CheckExtendedTableClientmedications()
            Dim message As String

            If (Guid.Empty.Equals(rowClientMedications.ClientGUID)) Then
                message = resourceManager.GetString("notnullempty")
                Throw New EmptyNotAllowedException(String.Format(message, "Client GUID"))
            End If
            If (Guid.Empty.Equals(rowClientMedications.ClientMedicationGUID)) Then
                message = resourceManager.GetString("notnullempty")
                Throw New EmptyNotAllowedException(String.Format(message, "Client Medication GUID"))
            End If
            If (Guid.Empty.Equals(rowClientMedications.MedicationGUID)) Then
                message = resourceManager.GetString("notnullempty")
                Throw New EmptyNotAllowedException(String.Format(message, "Medication GUID"))
            End If
        End Sub
        ''' <summary>
        ''' Called after a foreign key error to work out its cause; it throws in every case.
        ''' </summary>
        Private Sub CheckIntegrityErrorsClientmedications()
            Dim cmCheckMedications As ReadWriteCommand = connDefault.GetNewCommand("SELECT [MedicationGUID] FROM [Medications] WHERE [MedicationGUID] = ? ", False)
            Dim IDbCommandMedications As IDbCommand = cmCheckMedications.IDbCommand
            If IDbCommandMedications.Parameters.Count = 0 Then
                IDbCommandMedications.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
            End If
            cmCheckMedications.SetParameterGuid(0, rowClientMedications("MedicationGUID"))
            Dim CheckMedicationsReader As IDataReader = cmCheckMedications.FetchData()
            ' No Medications row has this MedicationGUID, so the error is reported as a missing
            ' medication.
            If Not cmCheckMedications.HasMoreRows Then
                CheckMedicationsReader.Close()
                Throw New MedicationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Medications")))
            End If
            CheckMedicationsReader.Close()
            ' The medication exists, so the foreign key error is reported as a general referential
            ' integrity failure.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub
        ''' <summary>
        ''' Validates the row, raises Updating, then inserts all four columns of
        ''' rowClientMedications.
        ''' </summary>
        Private Sub InsertClientmedications()
            CheckExtendedTableClientmedications()
            AfterConfirmClientmedications()
            ' Parameter positions 0 to 3 follow the column list, and MedicationNotes is declared
            ' as NVarChar of length 250.
            Dim cmClientInsertClientmedications As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [ClientMedications] ([ClientGUID], [ClientMedicationGUID], [MedicationNotes], [MedicationGUID]) VALUES (?, ?, ?, ?)", False)
            Dim IDbCommandClientInsertClientmedications As IDbCommand = cmClientInsertClientmedications.IDbCommand
            If IDbCommandClientInsertClientmedications.Parameters.Count = 0 Then
                IDbCommandClientInsertClientmedications.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                IDbCommandClientInsertClientmedications.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
                IDbCommandClientInsertClientmedications.Parameters.Add(New SqlCeParameter("MedicationNotes", SqlDbType.NVarChar, 250))
                IDbCommandClientInsertClientmedications.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
            End If
            ' DupKeyError is added to the error mask so that a key clash sets DupKey, which is
            ' checked below.
            cmClientInsertClientmedications.ErrorMask = cmClientInsertClientmedications.ErrorMask Or ErrorMask.BadDeleteDetection
            cmClientInsertClientmedications.ErrorMask = cmClientInsertClientmedications.ErrorMask Or ErrorMask.DupKeyError
            cmClientInsertClientmedications.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            cmClientInsertClientmedications.SetParameterGuid(1, rowClientMedications("ClientMedicationGUID"))
            cmClientInsertClientmedications.SetParameter(2, rowClientMedications("MedicationNotes"))
            cmClientInsertClientmedications.SetParameterGuid(3, rowClientMedications("MedicationGUID"))
            cmClientInsertClientmedications.ExecuteStmt()
            ' A duplicate key ends the insert with ClientMedicationsDuplicateKeyException before
            ' any foreign key check or Updated event.
            If cmClientInsertClientmedications.DupKey Then
                Throw New ClientMedicationsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            ' CheckIntegrityErrorsClientmedications always throws, so the Updated event is raised
            ' only when the insert has neither error.
            If cmClientInsertClientmedications.ForeignKeyError Then
                CheckIntegrityErrorsClientmedications()
            End If
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Insert))
        End Sub
        ''' <summary>
        ''' Validates, raises Updating, then rewrites the non-key columns of the row found by its
        ''' ClientMedicationGUID.
        ''' </summary>
        Private Sub UpdateClientmedications()
            CheckExtendedTableClientmedications()
            AfterConfirmClientmedications()
            ' ClientMedicationGUID appears only in the WHERE clause, so an update can never change
            ' the key; it is bound last, as parameter 3.
            Dim cmUpdateClientmedications As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [ClientMedications] SET [ClientGUID]=?, [MedicationNotes]=?, [MedicationGUID]=?  WHERE [ClientMedicationGUID] = ?", False)
            Dim IDbCommandUpdateClientmedications As IDbCommand = cmUpdateClientmedications.IDbCommand
            If IDbCommandUpdateClientmedications.Parameters.Count = 0 Then
                IDbCommandUpdateClientmedications.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                IDbCommandUpdateClientmedications.Parameters.Add(New SqlCeParameter("MedicationNotes", SqlDbType.NVarChar, 250))
                IDbCommandUpdateClientmedications.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
                IDbCommandUpdateClientmedications.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
            End If
            ' ForeignKey is added to the error mask here, and there is no duplicate-key check,
            ' because the key column is not written.
            cmUpdateClientmedications.ErrorMask = cmUpdateClientmedications.ErrorMask Or ErrorMask.BadDeleteDetection Or ErrorMask.ForeignKey
            cmUpdateClientmedications.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            cmUpdateClientmedications.SetParameter(1, rowClientMedications("MedicationNotes"))
            cmUpdateClientmedications.SetParameterGuid(2, rowClientMedications("MedicationGUID"))
            cmUpdateClientmedications.SetParameterGuid(3, rowClientMedications("ClientMedicationGUID"))
            cmUpdateClientmedications.ExecuteStmt()
            If cmUpdateClientmedications.ForeignKeyError Then
                CheckIntegrityErrorsClientmedications()
            End If
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Update))
        End Sub
        ''' <summary>
        ''' Deletes by ClientMedicationGUID and follows the same event and row order as
        ''' DeleteContacts.
        ''' </summary>
        Private Sub DeleteClientmedications()
            Gx_mode = StatementType.Delete
            AfterConfirmClientmedications()
            Dim cmClientDeleteClientmedications As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [ClientMedications]  WHERE [ClientMedicationGUID] = ?", False)
            Dim IDbCommandClientDeleteClientmedications As IDbCommand = cmClientDeleteClientmedications.IDbCommand
            If IDbCommandClientDeleteClientmedications.Parameters.Count = 0 Then
                IDbCommandClientDeleteClientmedications.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
            End If
            cmClientDeleteClientmedications.ErrorMask = cmClientDeleteClientmedications.ErrorMask Or ErrorMask.BadDeleteDetection
            cmClientDeleteClientmedications.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
            cmClientDeleteClientmedications.ExecuteStmt()
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Delete))
            ' The data row is marked deleted only after the SQL delete and the Updated event have
            ' run.
            rowClientMedications.Delete()
            sMode23 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode23
        End Sub
        ''' <summary>
        ''' Opens the medications cursor for the ClientGUID held in rowClientMedications, ordered by
        ''' ClientMedicationGUID, and loads the first record.
        ''' </summary>
        Private Sub ScanStartClientmedications()
            cmClientMedicationsSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID], [ClientMedicationGUID], [MedicationNotes], [MedicationGUID] FROM [ClientMedications] WHERE [ClientGUID] = ? ORDER BY [ClientMedicationGUID] ", False)
            Dim IDbCommandClientMedicationsSelect1 As IDbCommand = cmClientMedicationsSelect1.IDbCommand
            If IDbCommandClientMedicationsSelect1.Parameters.Count = 0 Then
                IDbCommandClientMedicationsSelect1.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmClientMedicationsSelect1.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            ClientMedicationsSelect1 = cmClientMedicationsSelect1.FetchData()
            RcdFound23 = 0
            ScanLoadClientmedications()
        End Sub
        ''' <summary>
        ''' Reads the next record into rowClientMedications, and sets RcdFound23 to 0 when the
        ''' reader has no more rows.
        ''' </summary>
        Private Sub ScanNextClientmedications()
            cmClientMedicationsSelect1.HasMoreRows = ClientMedicationsSelect1.Read
            RcdFound23 = 0
            ScanLoadClientmedications()
        End Sub
        ''' <summary>
        ''' Moves past one record without copying it, setting RcdFound23 to 1 only if a record was
        ''' read.
        ''' </summary>
        Private Sub SkipNextClientmedications()
            cmClientMedicationsSelect1.HasMoreRows = ClientMedicationsSelect1.Read
            RcdFound23 = 0
            If cmClientMedicationsSelect1.HasMoreRows Then
                RcdFound23 = 1
            End If
        End Sub
        ''' <summary>
        ''' Copies the current record into rowClientMedications and sets RcdFound23 to 1 only while
        ''' the reader has a row; Gx_mode becomes Select either way.
        ''' </summary>
        Private Sub ScanLoadClientmedications()
            Gx_mode = StatementType.Select
            If cmClientMedicationsSelect1.HasMoreRows Then
                RcdFound23 = 1
                ' Ordinal 0 (ClientGUID) is skipped because the row already holds it as the scan
                ' filter.
                rowClientMedications("ClientMedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect1, 1)
                rowClientMedications("MedicationNotes") = dsDefault.Db.GetString(ClientMedicationsSelect1, 2)
                rowClientMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect1, 3)
            End If
        End Sub
        Private Sub ScanEndClientmedications()
            ClientMedicationsSelect1.Close()
        End Sub
        ''' <summary>
        ''' Raises the Updating event for rowClientMedications with the mode currently in Gx_mode.
        ''' </summary>
        Private Sub AfterConfirmClientmedications()
            OnClientMedicationsUpdating(New ClientMedicationsEventArgs(rowClientMedications, Gx_mode))
        End Sub
        ''' <summary>
        ''' Appends rowClientMedications to the ClientMedications table of ClientDetailsSet.
        ''' </summary>
        Private Sub AddRowClientmedications()
            Me.ClientDetailsSet.ClientMedications.AddClientMedicationsRow(rowClientMedications)
        End Sub
#End Region
        ''' <summary>
        ''' Runs the load actions, adds the client row, then loads the eight child tables in a fixed
        ''' order, starting with medications and contacts.
        ''' </summary>
        Private Sub LoadRowClient()
            OnLoadActionsClient()
            ' The parent row goes into the set before any child rows, so that when the data set
            ' enforces its relations, the child rows added afterwards find their parent.
            AddRowClient()
            LoadChildClientmedications()
            LoadChildContacts()
            LoadChildAddress()
            LoadChildPhone()
            LoadChildEmail()
            LoadChildReferral()
            LoadChildClientsupplements()
            LoadChildClientmedicalconditions()
        End Sub
    End Class

End Namespace
