' Compiled only when the PocketPC symbol is not defined, this part of ClientDetailsDataAdapter
' writes the adapter's current rowPhone and rowAddress DataRows to SQL Server and reads Phone
' records back into rowPhone. Each write method runs its checks and then raises an updating event
' through AfterConfirmPhone or AfterConfirmAddress. It then executes a parameterized statement on
' connDefault, maps duplicate-key and foreign-key results to exceptions, logs the row and raises
' an updated event. Reads follow a cursor pattern: a start method prepares or runs cmPhoneSelect2,
' ScanLoadPhone copies the current record into rowPhone and sets RcdFound54, the next and skip
' methods advance PhoneSelect2, and ScanEndPhone closes it. Gx_mode is shared state that carries
' the statement type into the events; ReadRowAddress sets it from the row state and the delete
' methods set it to Delete.
#If Not PocketPC Then
Imports vellaLix.MPBF
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Text
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Patterns
Imports Deklarit.EnterpriseLibrary.Interceptors
Imports Deklarit.EnterpriseLibrary.Logging


Namespace MPBF.SQL

    Partial Public Class ClientDetailsDataAdapter
        Implements System.Data.IDataAdapter
        Implements IClientDetailsDataAdapter







#Region " Original field values "
#End Region

#Region " DML Methods "


#Region " Phone Table "

        ''' <summary>
        ''' Inserts rowPhone as a new Phone record. CheckExtendedTablePhone and the updating event
        ''' run before any SQL, so a failure there leaves the table untouched. The event receives
        ''' the current Gx_mode, which this method does not set itself.
        ''' </summary>
        Private Sub InsertPhone()
            CheckExtendedTablePhone()
            AfterConfirmPhone()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "INSERT INTO [Phone] ([ClientGUID], [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], " & _
            "[PhoneNotes], [PhoneTypeGUID]) VALUES (@ClientGUID, @PhoneGUID, @PrimaryPhone, @PhoneNo, " & _
            "@PhoneExtension, @PhoneNotes, @PhoneTypeGUID)" _
            , False)

            ' Parameters are added only when the command has none, so a command object that is
            ' handed back again keeps a single set. The Add order fixes the indexes used by
            ' SetParameter below, from 0 for @ClientGUID to 6 for @PhoneTypeGUID.
            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrimaryPhone", DbType.Boolean))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneNo", DbType.AnsiString, 15))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneExtension", DbType.AnsiString, 15))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneNotes", DbType.AnsiString))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
            End If

            ' Each flag is OR-ed onto the existing mask, so earlier flags are kept. The insert
            ' adds DuplicateKey and IgnoreNulls, which the update leaves out, and only the insert
            ' tests DupKey afterwards.
            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNontConstrained
            command.ErrorMask = command.ErrorMask Or ErrorMask.ForeignKey
            command.ErrorMask = command.ErrorMask Or ErrorMask.DuplicateKey
            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNulls

            ' Values are bound by position, so each index must match the Add order above.
            command.SetParameterGuid(0, rowPhone("ClientGUID"))
            command.SetParameterGuid(1, rowPhone("PhoneGUID"))
            command.SetParameter(2, rowPhone("PrimaryPhone"))
            command.SetParameter(3, rowPhone("PhoneNo"))
            command.SetParameter(4, rowPhone("PhoneExtension"))
            command.SetParameter(5, rowPhone("PhoneNotes"))
            command.SetParameterGuid(6, rowPhone("PhoneTypeGUID"))

            command.ExecuteStmt()

            ' A duplicate key ends the insert with PhoneDuplicateKeyException, before any logging
            ' or the updated event.
            If command.DupKey Then
                Throw New PhoneDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            ' On a foreign-key failure CheckIntegrityErrorsPhone is called, and logging runs only
            ' after it returns.
            If command.ForeignKeyError Then
                CheckIntegrityErrorsPhone()
            End If

            ' Logging and the updated event come after the statement has run, with "I" marking an
            ' insert.
            Logger.Log("Phone", "I", rowPhone)

            ' E: Raise Updated Event
            OnPhoneUpdated(New PhoneEventArgs(rowPhone, StatementType.Insert))
        End Sub

        ''' <summary>
        ''' Updates the Phone record whose PhoneGUID matches rowPhone. Every other column,
        ''' ClientGUID included, is overwritten with the row's current values.
        ''' </summary>
        Private Sub UpdatePhone()
            CheckExtendedTablePhone()
            AfterConfirmPhone()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "UPDATE [Phone] SET [ClientGUID]=@ClientGUID, [PrimaryPhone]=@PrimaryPhone, " & _
            "[PhoneNo]=@PhoneNo, [PhoneExtension]=@PhoneExtension, [PhoneNotes]=@PhoneNotes, " & _
            "[PhoneTypeGUID]=@PhoneTypeGUID  WHERE [PhoneGUID] = @PhoneGUID" _
            , False)

            ' @PhoneGUID is added last because it appears only in the WHERE clause, so it takes
            ' index 6 here, while it is index 1 in the insert.
            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrimaryPhone", DbType.Boolean))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneNo", DbType.AnsiString, 15))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneExtension", DbType.AnsiString, 15))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneNotes", DbType.AnsiString))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
            End If

            ' No DuplicateKey flag is set here, and DupKey is not checked after the update.
            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNontConstrained
            command.ErrorMask = command.ErrorMask Or ErrorMask.ForeignKey

            command.SetParameterGuid(0, rowPhone("ClientGUID"))
            command.SetParameter(1, rowPhone("PrimaryPhone"))
            command.SetParameter(2, rowPhone("PhoneNo"))
            command.SetParameter(3, rowPhone("PhoneExtension"))
            command.SetParameter(4, rowPhone("PhoneNotes"))
            command.SetParameterGuid(5, rowPhone("PhoneTypeGUID"))
            command.SetParameterGuid(6, rowPhone("PhoneGUID"))

            command.ExecuteStmt()

            If command.ForeignKeyError Then
                CheckIntegrityErrorsPhone()
            End If

            Logger.Log("Phone", "U", rowPhone)

            ' E: Raise Updated Event
            OnPhoneUpdated(New PhoneEventArgs(rowPhone, StatementType.Update))
        End Sub

        ''' <summary>
        ''' Deletes the Phone record that matches rowPhone's PhoneGUID. Gx_mode is set to Delete
        ''' first, so the updating event raised by AfterConfirmPhone reports a delete.
        ''' </summary>
        Private Sub DeletePhone()
            Gx_mode = StatementType.Delete
            AfterConfirmPhone()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "DELETE FROM [Phone]  WHERE [PhoneGUID] = @PhoneGUID" _
            , False)

            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
            End If

            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNontConstrained

            command.SetParameterGuid(0, rowPhone("PhoneGUID"))

            command.ExecuteStmt()

            ' The record is logged and the updated event is raised while rowPhone is still intact.
            ' rowPhone.Delete follows, which marks the DataRow deleted in its table after the
            ' database row is gone.
            Logger.Log("Phone", "D", rowPhone)

            ' E: Raise Updated Event
            OnPhoneUpdated(New PhoneEventArgs(rowPhone, StatementType.Delete))

            ' Delete DataRow
            rowPhone.Delete()

            ' Gx_mode is saved, set to Delete and restored, so it leaves this method as Delete,
            ' the value set at the start.
            sMode54 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode54
        End Sub

#End Region


#End Region

#Region " Preload methods "


        ''' <summary>
        ''' Opens a reader over every Phone record with rowPhone's ClientGUID, ordered by PhoneGUID,
        ''' and loads the first one into rowPhone. The caller advances with ScanNextPhone and must
        ''' finish with ScanEndPhone to close the reader.
        ''' </summary>
        Private Sub ScanStartPhone()
            cmPhoneSelect2 = connDefault.GetCommand( _
            "SELECT [ClientGUID], [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], " & _
            "[PhoneNotes], [PhoneTypeGUID] FROM [Phone] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID" & _
            " ORDER BY [PhoneGUID] " _
            , False)

            If cmPhoneSelect2.IDbCommand.Parameters.Count = 0 Then
                cmPhoneSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If

            cmPhoneSelect2.SetParameterGuid(0, rowPhone("ClientGUID"))

            ' RcdFound54 is cleared before loading, so it ends as 1 only when ScanLoadPhone finds
            ' a record.
            PhoneSelect2 = cmPhoneSelect2.FetchData
            RcdFound54 = 0
            ScanLoadPhone()
        End Sub

        ''' <summary>
        ''' Builds the Phone query for a page of clients but does not run it; SubLvlFetchPhone
        ''' executes it. sCondition is inserted verbatim after the Client table aliased TM1, so it
        ''' must be empty or a complete clause on that alias.
        ''' </summary>
        Private Sub SubLvlScanStartPhone(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereStringSub = ""

            ' A negative maxRows means no paging, and all matching clients are joined.
            If maxRows >= 0 Then

                ' Example: startRow 0 and maxRows 10 take the first 10 ClientGUIDs in ClientGUID
                ' order with TOP 10, then return all phones of those clients.
                If startRow = 0 Then
                    m_WhereString = sCondition
                    m_SubSelTopString54 = "(SELECT TOP " + maxRows.ToString() + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PrimaryPhone], T1.[PhoneNo], T1.[PhoneExtension], T1.[PhoneNotes], T1.[PhoneTypeGUID] FROM ([Phone] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString54 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[PhoneGUID]"
                Else
                    ' Example: startRow 20 and maxRows 10 number the matching clients with
                    ' ROW_NUMBER and keep DK_PAGENUM 21 to 30, the third page of ten. The phones
                    ' of those clients are then joined.
                    m_WhereString = sCondition
                    m_SubSelTopString54 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM " + _
                    "  FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString + ")"
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PrimaryPhone], T1.[PhoneNo], T1.[PhoneExtension], T1.[PhoneNotes], T1.[PhoneTypeGUID] FROM ([Phone] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString54 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[PhoneGUID]"
                End If
            Else
                ' Without paging, the condition is appended after the join instead of inside a
                ' subquery; it still refers to TM1, which is now the Client table joined directly.
                m_WhereString = sCondition
                m_SubSelTopString54 = "[Client]"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PrimaryPhone], T1.[PhoneNo], T1.[PhoneExtension], T1.[PhoneNotes], T1.[PhoneTypeGUID] FROM ([Phone] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString54 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " ORDER BY T1.[PhoneGUID] "
            End If

            cmPhoneSelect2 = connDefault.GetCommand(scmdbuf, False)

        End Sub

        ''' <summary>
        ''' Runs the command prepared by SubLvlScanStartPhone. CreateNewRowPhone is called first, so
        ''' the fetched values go into a fresh rowPhone.
        ''' </summary>
        Private Sub SubLvlFetchPhone()
            CreateNewRowPhone()
            PhoneSelect2 = cmPhoneSelect2.FetchData
            RcdFound54 = 0
            ScanLoadPhone()
        End Sub

        ''' <summary>
        ''' Advances the reader one record and copies it into rowPhone. HasMoreRows takes the result
        ''' of Read, so after the last record ScanLoadPhone leaves rowPhone unchanged and RcdFound54
        ''' stays 0.
        ''' </summary>
        Private Sub ScanNextPhone()
            cmPhoneSelect2.HasMoreRows = PhoneSelect2.Read
            RcdFound54 = 0
            ScanLoadPhone()
        End Sub


        ''' <summary>
        ''' Advances like ScanNextPhone but copies nothing into rowPhone; RcdFound54 only reports
        ''' whether a record was there.
        ''' </summary>
        Private Sub SkipNextPhone()
            cmPhoneSelect2.HasMoreRows = PhoneSelect2.Read
            RcdFound54 = 0
            If cmPhoneSelect2.HasMoreRows Then
                RcdFound54 = 1

            End If
        End Sub

        ''' <summary>
        ''' Sets Gx_mode to Select and, when the command reports a current record, copies it into
        ''' rowPhone. The ordinals 0 to 6 follow the column order shared by every Phone SELECT in
        ''' this class, so a change to one column list needs the same change here.
        ''' </summary>
        Private Sub ScanLoadPhone()
            Gx_mode = StatementType.Select
            If (cmPhoneSelect2.HasMoreRows) Then
                RcdFound54 = 1
                rowPhone("ClientGUID") = dsDefault.Db.GetGuidNE(PhoneSelect2, 0)
                rowPhone("PhoneGUID") = dsDefault.Db.GetGuidNE(PhoneSelect2, 1)
                rowPhone("PrimaryPhone") = dsDefault.Db.GetBoolean(PhoneSelect2, 2)
                rowPhone("PhoneNo") = dsDefault.Db.GetString(PhoneSelect2, 3)
                rowPhone("PhoneExtension") = dsDefault.Db.GetString(PhoneSelect2, 4)
                rowPhone("PhoneNotes") = dsDefault.Db.GetString(PhoneSelect2, 5)
                rowPhone("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(PhoneSelect2, 6)

            End If
        End Sub


        ''' <summary>
        ''' Closes the reader opened by ScanStartPhone or SubLvlFetchPhone; no scan call should
        ''' follow.
        ''' </summary>
        Private Sub ScanEndPhone()
            PhoneSelect2.Close()
        End Sub
#End Region


#Region " PhoneOnAfterConfirm "
        ''' <summary>
        ''' Raises the updating event with rowPhone and the current Gx_mode. Every Phone write calls
        ''' this before its SQL runs, so handlers see the row before the database changes.
        ''' </summary>
        Private Sub AfterConfirmPhone()
            OnPhoneUpdating(New PhoneEventArgs(rowPhone, Gx_mode))

        End Sub
#End Region

#Region "Add Row"

        ''' <summary>
        ''' Adds rowPhone to the Phone table of ClientDetailsSet.
        ''' </summary>
        Private Sub AddRowPhone()
            ClientDetailsSet.Phone.AddPhoneRow(rowPhone)
        End Sub
#End Region

        Private Sub LoadRowAddress()
            AddRowAddress()
        End Sub

        ''' <summary>
        ''' Prepares rowAddress for a write. Gx_mode is derived from the DataRow's state, and the
        ''' column values are saved into the m__...Original fields.
        ''' </summary>
        Private Sub ReadRowAddress()
            Gx_mode = Mode.FromRowState(rowAddress.RowState)

            ' An Added DataRow has no Original version, so its current values serve as the
            ' originals.
            If rowAddress.RowState <> DataRowState.Added Then
                m__ClientGUIDOriginal = rowAddress("ClientGUID", DataRowVersion.Original)
                m__AddressLine1Original = rowAddress("AddressLine1", DataRowVersion.Original)
                m__AddressLine2Original = rowAddress("AddressLine2", DataRowVersion.Original)
                m__AddressTypeGUIDOriginal = rowAddress("AddressTypeGUID", DataRowVersion.Original)
                m__PostcodeGUIDOriginal = rowAddress("PostcodeGUID", DataRowVersion.Original)
            Else
                m__ClientGUIDOriginal = rowAddress("ClientGUID")
                m__AddressLine1Original = rowAddress("AddressLine1")
                m__AddressLine2Original = rowAddress("AddressLine2")
                m__AddressTypeGUIDOriginal = rowAddress("AddressTypeGUID")
                m__PostcodeGUIDOriginal = rowAddress("PostcodeGUID")

            End If

            ' A Deleted DataRow throws when its current values are read. For that reason
            ' rowAddress is replaced with the row returned by DataSetUtil.CloneOriginalDataRow, so
            ' DeleteAddress can read AddressGUID from it. _Gxremove130 records that the row was
            ' deleted.
            _Gxremove130 = (rowAddress.RowState = DataRowState.Deleted)
            If _Gxremove130 Then
                rowAddress = DataSetUtil.CloneOriginalDataRow(rowAddress)
            End If
        End Sub

#Region " ExtendedCheckTables "


#Region " Address Table "

        ''' <summary>
        ''' Runs before an address insert or update. It looks up rowAddress's PostcodeGUID in
        ''' Postcode and throws PostcodeForeignKeyNotFoundException when no row matches. Otherwise
        ''' it copies that postcode's StateID into rowAddress.
        ''' </summary>
        Private Sub CheckExtendedTableAddress()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "SELECT [StateID] FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID " _
            , False)

            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If

            command.SetParameterGuid(0, rowAddress("PostcodeGUID"))

            Dim dataReader As IDataReader = command.FetchData()

            ' The reader is closed on both paths: before throwing, and after StateID is read.
            If command.HasMoreRows = False Then
                dataReader.Close()
                Throw New PostcodeForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Postcode")))
            End If

            rowAddress("StateID") = dsDefault.Db.GetInt32(dataReader, 0)

            dataReader.Close()

            ' The empty-GUID checks come after the lookup, so a PostcodeGUID that matches no
            ' Postcode row raises the foreign-key exception first.
            If Guid.Empty.Equals(rowAddress.AddressGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Address GUID"))
            End If
            If Guid.Empty.Equals(rowAddress.PostcodeGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Postcode GUID"))
            End If

        End Sub

        ''' <summary>
        ''' Called after a foreign-key failure on an Address write, and it throws in every case. It
        ''' throws AddressTypeForeignKeyNotFoundException when AddressTypeGUID has no AddressType
        ''' row, and otherwise a general ForeignKeyNotFoundException.
        ''' </summary>
        Private Sub CheckIntegrityErrorsAddress()


            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "SELECT [AddressTypeGUID] FROM [AddressType] WITH (NOLOCK) WHERE [AddressTypeGUID] = @AddressTypeGUID " _
            , False)

            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            command.SetParameter(0, rowAddress("AddressTypeGUID"))

            Dim dataReader As IDataReader = command.FetchData()
            If command.HasMoreRows = False Then
                dataReader.Close()
                Throw New AddressTypeForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Address Type")))
            End If
            dataReader.Close()

            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

        End Sub

        ''' <summary>
        ''' Inserts rowAddress after the postcode checks and the updating event, in the same order
        ''' as InsertPhone: bind, execute, map DupKey and ForeignKeyError to exceptions, log with
        ''' "I", then raise the updated event.
        ''' </summary>
        Private Sub InsertAddress()

            CheckExtendedTableAddress()
            AfterConfirmAddress()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "INSERT INTO [Address] ([ClientGUID], [AddressGUID], [AddressLine1], [AddressLine2], " & _
            "[AddressTypeGUID], [PostcodeGUID]) VALUES (@ClientGUID, @AddressGUID, @AddressLine1, " & _
            "@AddressLine2, @AddressTypeGUID, @PostcodeGUID)" _
            , False)

            ' The Add order fixes the indexes bound below, from 0 for @ClientGUID to 5 for
            ' @PostcodeGUID. Both address lines are declared with length 200.
            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine1", DbType.AnsiString, 200))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine2", DbType.AnsiString, 200))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If

            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNontConstrained
            command.ErrorMask = command.ErrorMask Or ErrorMask.ForeignKey
            command.ErrorMask = command.ErrorMask Or ErrorMask.DuplicateKey
            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNulls

            command.SetParameterGuid(0, rowAddress("ClientGUID"))
            command.SetParameterGuid(1, rowAddress("AddressGUID"))
            command.SetParameter(2, rowAddress("AddressLine1"))
            command.SetParameter(3, rowAddress("AddressLine2"))
            command.SetParameter(4, rowAddress("AddressTypeGUID"))
            command.SetParameterGuid(5, rowAddress("PostcodeGUID"))

            command.ExecuteStmt()

            If command.DupKey Then
                Throw New AddressDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            ' Because CheckIntegrityErrorsAddress always throws, a foreign-key failure stops the
            ' insert here, before logging and the event.
            If command.ForeignKeyError Then
                CheckIntegrityErrorsAddress()
            End If

            Logger.Log("Address", "I", rowAddress)

            ' E: Raise Updated Event
            OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Insert))

        End Sub

        ''' <summary>
        ''' Updates the Address record whose AddressGUID matches rowAddress and overwrites all its
        ''' other columns. CheckExtendedTableAddress runs first, so StateID is refreshed from the
        ''' current PostcodeGUID.
        ''' </summary>
        Private Sub UpdateAddress()

            CheckExtendedTableAddress()
            AfterConfirmAddress()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "UPDATE [Address] SET [ClientGUID]=@ClientGUID, [AddressLine1]=@AddressLine1, " & _
            "[AddressLine2]=@AddressLine2, [AddressTypeGUID]=@AddressTypeGUID, " & _
            "[PostcodeGUID]=@PostcodeGUID  WHERE [AddressGUID] = @AddressGUID" _
            , False)

            ' @AddressGUID is added last for the WHERE clause, which gives it index 5.
            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine1", DbType.AnsiString, 200))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine2", DbType.AnsiString, 200))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
            End If

            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNontConstrained
            command.ErrorMask = command.ErrorMask Or ErrorMask.ForeignKey

            command.SetParameterGuid(0, rowAddress("ClientGUID"))
            command.SetParameter(1, rowAddress("AddressLine1"))
            command.SetParameter(2, rowAddress("AddressLine2"))
            command.SetParameter(3, rowAddress("AddressTypeGUID"))
            command.SetParameterGuid(4, rowAddress("PostcodeGUID"))
            command.SetParameterGuid(5, rowAddress("AddressGUID"))

            command.ExecuteStmt()

            ' As in the insert, a foreign-key failure ends here with an exception from
            ' CheckIntegrityErrorsAddress.
            If command.ForeignKeyError Then
                CheckIntegrityErrorsAddress()
            End If

            Logger.Log("Address", "U", rowAddress)

            ' E: Raise Updated Event
            OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Update))

        End Sub

        ''' <summary>
        ''' Deletes the Address record that matches rowAddress's AddressGUID. Unlike the insert and
        ''' update, it skips the postcode checks. OnDeleteControlsAddress runs first, then the
        ''' updating event, with Gx_mode already set to Delete.
        ''' </summary>
        Private Sub DeleteAddress()
            Gx_mode = StatementType.Delete
            OnDeleteControlsAddress()
            AfterConfirmAddress()

            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand( _
            "DELETE FROM [Address]  WHERE [AddressGUID] = @AddressGUID" _
            , False)

            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
            End If

            command.ErrorMask = command.ErrorMask Or ErrorMask.IgnoreNontConstrained

            command.SetParameterGuid(0, rowAddress("AddressGUID"))

            command.ExecuteStmt()

            ' As in DeletePhone, the log and the updated event use the row before
            ' rowAddress.Delete marks it deleted.
            Logger.Log("Address", "D", rowAddress)

            ' E: Raise Updated Event
            OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Delete))

            ' Delete DataRow
            rowAddress.Delete()

            ' Gx_mode is saved, set to Delete and restored, so it leaves this method as Delete.
            sMode3 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode3

        End Sub


#End Region

#End Region

#Region " Connection "


#End Region

    End Class

End Namespace
#End If
