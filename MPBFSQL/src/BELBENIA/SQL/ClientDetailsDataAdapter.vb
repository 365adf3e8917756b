' Reads and writes the ClientMedications rows that belong to a client, working on one row at a
' time through the shared field rowClientMedications. For writes, ReadRowClientmedications
' captures the row's mode and original values, and then the insert, update or delete path runs its
' own SQL statement. Insert and update first check the GUID columns, and every write path raises
' the updating event before the statement and the updated event after it. For reads,
' ScanStartClientmedications, or SubLvlScanStartClientmedications followed by
' SubLvlFetchClientmedications, opens a reader into ClientMedicationsSelect2. ScanNext and
' SkipNext advance that reader, ScanLoad copies the current record into the row and sets
' RcdFound23, and ScanEnd closes the reader.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Resources
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    Partial Public Class ClientDetailsDataAdapter
        Implements System.Data.IDataAdapter, IClientDetailsDataAdapter






        ''' <summary>
        ''' Loading a child row only attaches rowClientMedications to the data set's
        ''' ClientMedications table.
        ''' </summary>
        Private Sub LoadRowClientmedications()
            AddRowClientmedications()
        End Sub

        Private Sub ReadRowClientmedications()
            Gx_mode = Mode.FromRowState(rowClientMedications.RowState)
            ' An Added row has no Original version in a DataRow, so reading
            ' DataRowVersion.Original would throw; such rows use their current values as the
            ' originals.
            If rowClientMedications.RowState <> DataRowState.Added Then
                m__ClientGUIDOriginal = rowClientMedications.Item("ClientGUID", DataRowVersion.Original)
                m__MedicationNotesOriginal = rowClientMedications.Item("MedicationNotes", DataRowVersion.Original)
                m__MedicationGUIDOriginal = rowClientMedications.Item("MedicationGUID", DataRowVersion.Original)
            Else
                m__ClientGUIDOriginal = rowClientMedications.Item("ClientGUID")
                m__MedicationNotesOriginal = rowClientMedications.Item("MedicationNotes")
                m__MedicationGUIDOriginal = rowClientMedications.Item("MedicationGUID")
            End If
            _Gxremove119 = rowClientMedications.RowState = DataRowState.Deleted
            ' A Deleted DataRow throws when its current values are read, and the delete statement
            ' later reads ClientMedicationGUID from the row, so the row is swapped for the one
            ' CloneOriginalDataRow returns.
            If (_Gxremove119) Then
                rowClientMedications = CType(DataSetUtil.CloneOriginalDataRow(rowClientMedications), ClientDetailsDataSet.ClientMedicationsRow)
            End If
        End Sub

        Private Sub CheckExtendedTableClientmedications()

            ' Only the three GUID columns are checked, in this order, and the first one that
            ' equals Guid.Empty stops the write. MedicationNotes may be empty or null.
            If (Guid.Empty.Equals(rowClientMedications.ClientGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
            End If

            If (Guid.Empty.Equals(rowClientMedications.ClientMedicationGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Medication GUID"))
            End If

            If (Guid.Empty.Equals(rowClientMedications.MedicationGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Medication GUID"))
            End If
        End Sub

        Private Sub CheckIntegrityErrorsClientmedications()
            ' This runs only after a statement reported a foreign-key error. It throws in every
            ' case: MedicationsForeignKeyNotFoundException when the MedicationGUID is absent from
            ' Medications, otherwise the generic ForeignKeyNotFoundException. The reader is closed
            ' before each throw.
            Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [MedicationGUID] FROM [Medications] WITH (NOLOCK) WHERE [MedicationGUID] = @MedicationGUID ", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            cmd.SetParameterGuid(0, rowClientMedications("MedicationGUID"))
            Dim reader As IDataReader = cmd.FetchData()
            If (Not cmd.HasMoreRows) Then
                reader.Close()
                Throw New MedicationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Medications")))
            End If

            reader.Close()
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

        End Sub

        ''' <summary>
        ''' The order is validate, raise the updating event, then execute. A handler of the updating
        ''' event therefore sees a row whose GUIDs have already passed
        ''' CheckExtendedTableClientmedications.
        ''' </summary>
        Private Sub InsertClientmedications()
            CheckExtendedTableClientmedications()
            AfterConfirmClientmedications()
            Dim cmd As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [ClientMedications] ([ClientGUID], [ClientMedicationGUID], [MedicationNotes], [MedicationGUID]) VALUES (@ClientGUID, @ClientMedicationGUID, @MedicationNotes, @MedicationGUID)", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationNotes", DbType.AnsiString, 250))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            ' The flags are ORed into the existing mask, so any flags the command already carried
            ' are kept.
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.InsDupKey Or ErrorMask.UpdNoRowAffected Or ErrorMask.ForeignKey
            ' Parameter indexes follow the order in which the parameters were added above: 0
            ' ClientGUID, 1 ClientMedicationGUID, 2 MedicationNotes (AnsiString, 250), 3
            ' MedicationGUID.
            cmd.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            cmd.SetParameterGuid(1, rowClientMedications("ClientMedicationGUID"))
            cmd.SetParameter(2, rowClientMedications("MedicationNotes"))
            cmd.SetParameterGuid(3, rowClientMedications("MedicationGUID"))
            cmd.ExecuteStmt()
            ' The duplicate-key error is tested before the foreign-key error. The updated event is
            ' reached only when neither check throws.
            If (cmd.DupKey) Then
                Throw New ClientMedicationsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            If (cmd.ForeignKeyError) Then
                CheckIntegrityErrorsClientmedications()
            End If
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(Me.rowClientMedications, StatementType.Insert))
        End Sub

        ''' <summary>
        ''' The update is keyed on ClientMedicationGUID, and that column is not in the SET list, so
        ''' a row's key is never changed here. For the same reason its parameter is added last, at
        ''' index 3.
        ''' </summary>
        Private Sub UpdateClientmedications()
            CheckExtendedTableClientmedications()
            AfterConfirmClientmedications()
            Dim cmd As ReadWriteCommand = connDefault.GetCommand("UPDATE [ClientMedications] SET [ClientGUID]=@ClientGUID, [MedicationNotes]=@MedicationNotes, [MedicationGUID]=@MedicationGUID  WHERE [ClientMedicationGUID] = @ClientMedicationGUID", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationNotes", DbType.AnsiString, 250))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
            End If
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.UpdNoRowAffected Or ErrorMask.ForeignKey
            cmd.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            cmd.SetParameter(1, rowClientMedications("MedicationNotes"))
            cmd.SetParameterGuid(2, rowClientMedications("MedicationGUID"))
            cmd.SetParameterGuid(3, rowClientMedications("ClientMedicationGUID"))
            cmd.ExecuteStmt()
            If (cmd.ForeignKeyError) Then
                CheckIntegrityErrorsClientmedications()
            End If
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(Me.rowClientMedications, StatementType.Update))
        End Sub

        Private Sub DeleteClientmedications()
            ' The mode is set to Delete before AfterConfirmClientmedications, because the updating
            ' event's arguments take Gx_mode as they stand.
            Gx_mode = StatementType.Delete
            AfterConfirmClientmedications()
            Dim cmd As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [ClientMedications]  WHERE [ClientMedicationGUID] = @ClientMedicationGUID", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
            End If
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.UpdNoRowAffected
            cmd.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
            cmd.ExecuteStmt()

            ' The updated event fires before rowClientMedications.Delete(), so handlers still
            ' receive a row whose values can be read.
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(Me.rowClientMedications, StatementType.Delete))

            rowClientMedications.Delete()

            sMode23 = Gx_mode
            Gx_mode = StatementType.Delete


            Gx_mode = sMode23
        End Sub

        Private Sub ScanStartClientmedications()
            ' This selects every medication row whose ClientGUID matches the current row, ordered
            ' by ClientMedicationGUID, and the first record is loaded at once.
            cmClientMedicationsSelect2 = connDefault.GetCommand("SELECT [ClientGUID], [ClientMedicationGUID], [MedicationNotes], [MedicationGUID] FROM [ClientMedications] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ORDER BY [ClientMedicationGUID] ", False)
            If cmClientMedicationsSelect2.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmClientMedicationsSelect2.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            ClientMedicationsSelect2 = cmClientMedicationsSelect2.FetchData()
            RcdFound23 = 0
            ScanLoadClientmedications()
        End Sub

        ''' <summary>
        ''' This only builds the command; SubLvlFetchClientmedications executes it. sCondition is
        ''' concatenated verbatim and must refer to the Client alias TM1. Paging counts clients, not
        ''' medication rows. For example, startRow 20 and maxRows 10 give DK_PAGENUM BETWEEN 21 AND
        ''' 30, which returns every medication row of the 21st to 30th client by ClientGUID.
        ''' </summary>
        Private Sub SubLvlScanStartClientmedications(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereStringSub = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    m_WhereString = sCondition
                    m_SubSelTopString23 = "(SELECT TOP " & maxRows.ToString() & " TM1.[ClientGUID]  FROM [Client]  TM1 " & m_WhereString & " ORDER BY TM1.[ClientGUID] )"

                    scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientMedicationGUID], T1.[MedicationNotes], T1.[MedicationGUID] FROM ([ClientMedications] T1 WITH (NOLOCK) INNER JOIN  " & m_SubSelTopString23 & "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ClientMedicationGUID]"
                    cmClientMedicationsSelect2 = connDefault.GetCommand(scmdbuf, False)
                Else
                    m_WhereString = sCondition
                    m_SubSelTopString23 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString() & ")"

                    scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientMedicationGUID], T1.[MedicationNotes], T1.[MedicationGUID] FROM ([ClientMedications] T1 WITH (NOLOCK) INNER JOIN  " & m_SubSelTopString23 & "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ClientMedicationGUID]"
                    cmClientMedicationsSelect2 = connDefault.GetCommand(scmdbuf, False)
                End If
            Else
                ' A negative maxRows turns paging off: Client is joined directly, and sCondition
                ' follows the join instead of sitting inside a subquery.
                m_WhereString = sCondition
                m_SubSelTopString23 = "[Client]"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientMedicationGUID], T1.[MedicationNotes], T1.[MedicationGUID] FROM ([ClientMedications] T1 WITH (NOLOCK) INNER JOIN  " & m_SubSelTopString23 & "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " ORDER BY T1.[ClientMedicationGUID] "
                cmClientMedicationsSelect2 = connDefault.GetCommand(scmdbuf, False)
            End If
        End Sub

        Private Sub SubLvlFetchClientmedications()
            ' A new row is created before the first record is loaded, so fetched values go into a
            ' fresh rowClientMedications.
            CreateNewRowClientmedications()
            ClientMedicationsSelect2 = cmClientMedicationsSelect2.FetchData()
            RcdFound23 = 0
            ScanLoadClientmedications()
        End Sub

        Private Sub ScanNextClientmedications()
            ' The result of Read is stored in HasMoreRows, and ScanLoadClientmedications reads it
            ' to decide whether a record is present.
            cmClientMedicationsSelect2.HasMoreRows = ClientMedicationsSelect2.Read()
            RcdFound23 = 0
            ScanLoadClientmedications()
        End Sub

        ''' <summary>
        ''' This advances the reader without copying any values; only RcdFound23 reports whether a
        ''' record was there.
        ''' </summary>
        Private Sub SkipNextClientmedications()
            cmClientMedicationsSelect2.HasMoreRows = ClientMedicationsSelect2.Read()
            RcdFound23 = 0
            If cmClientMedicationsSelect2.HasMoreRows Then
                RcdFound23 = 1
            End If
        End Sub

        ''' <summary>
        ''' Values are read by ordinal 0 to 3, which matches the column order of every SELECT in
        ''' this class, so reordering a SELECT list would put the wrong values into the columns. At
        ''' the end of the data the row is left unchanged and RcdFound23 stays 0.
        ''' </summary>
        Private Sub ScanLoadClientmedications()
            Gx_mode = StatementType.Select
            If cmClientMedicationsSelect2.HasMoreRows Then
                RcdFound23 = 1

                rowClientMedications("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect2, 0)

                rowClientMedications("ClientMedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect2, 1)

                rowClientMedications("MedicationNotes") = dsDefault.Db.GetString(ClientMedicationsSelect2, 2)

                rowClientMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect2, 3)

            End If
        End Sub

        Private Sub ScanEndClientmedications()
            ' The reader opened by ScanStart or SubLvlFetch stays open until this is called.
            ClientMedicationsSelect2.Close()
        End Sub

        Private Sub AfterConfirmClientmedications()
            ' The event carries the current Gx_mode, so the caller must set the mode first, as
            ' ReadRowClientmedications and DeleteClientmedications do.
            OnClientMedicationsUpdating(New ClientMedicationsEventArgs(Me.rowClientMedications, Me.Gx_mode))
        End Sub

        Private Sub AddRowClientmedications()
            ClientDetailsSet.ClientMedications.AddClientMedicationsRow(rowClientMedications)
        End Sub

        Private Sub LoadRowClient()
            ' OnLoadActionsClient runs before the client row is added to the data set.
            OnLoadActionsClient()
            AddRowClient()
        End Sub

    End Class

End Namespace
