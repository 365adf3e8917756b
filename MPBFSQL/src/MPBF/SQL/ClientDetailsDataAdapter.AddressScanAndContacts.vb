' Loads and saves the Address and Contacts child rows of a client through the shared connection
' connDefault and the current-row fields rowAddress and rowContacts. Reads run as a cursor: a
' start method (ScanStart, or SubLvlScanStart followed by SubLvlFetch) opens a reader, ScanLoad
' copies the current record into the row and sets RcdFound3 or RcdFound26 to 1, ScanNext or
' SkipNext advance, and ScanEnd closes the reader. Contacts writes first check for empty keys,
' then raise the updating event, then run the SQL. After the SQL they turn error flags into typed
' exceptions and raise the updated event. Gx_mode carries the statement type into the event
' arguments.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports vellaLix.MPBF


Namespace MPBF.SQL

Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IClientDetailsDataAdapter



    ''' <summary>
    ''' Looks up the state of the address's postcode and copies it into rowAddress.StateID. If no
    ''' Postcode row matches, StateID keeps whatever value it already had.
    ''' </summary>
    Private Sub OnDeleteControlsAddress()
        Dim cmPostcodeFetch As Deklarit.Data.ReadWriteCommand
        Dim PostcodeFetch As System.Data.IDataReader
        cmPostcodeFetch = connDefault.GetCommand("SELECT [StateID] FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID ", False)
        ' The parameter is added only when the command comes back with none, so a command that
        ' already carries it is reused without duplicating it.
        If cmPostcodeFetch.IDbCommand.Parameters.Count = 0 Then
            cmPostcodeFetch.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
        End If
        cmPostcodeFetch.SetParameterGuid(0, rowAddress("PostcodeGUID"))
        PostcodeFetch = cmPostcodeFetch.FetchData
        If cmPostcodeFetch.HasMoreRows Then
            rowAddress("StateID") = dsDefault.Db.GetInt32(PostcodeFetch, 0)
        End If
        ' The reader is closed on both the found and not-found paths, so no reader is left open on
        ' connDefault.
        PostcodeFetch.Close()
    End Sub



    ''' <summary>
    ''' Opens the address cursor for the single client in rowAddress.ClientGUID and loads the first
    ''' record. Because of the inner join on Postcode, an address whose PostcodeGUID has no Postcode
    ''' row is never returned. Rows come back ordered by AddressGUID.
    ''' </summary>
    Private Sub ScanStartAddress()
        cmAddressSelect2 = connDefault.GetCommand("SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[AddressTypeGUID], T1.[PostcodeGUID], T2.[StateID] FROM ([Address] T1 WITH (NOLOCK) INNER JOIN [Postcode] T2 WITH (NOLOCK) ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) WHERE T1.[ClientGUID] = @ClientGUID ORDER BY T1.[AddressGUID] ", False)
        If cmAddressSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmAddressSelect2.SetParameterGuid(0, rowAddress("ClientGUID"))
        AddressSelect2 = cmAddressSelect2.FetchData
        ' RcdFound3 is reset here, and ScanLoadAddress sets it back to 1 only if a record was
        ' read.
        RcdFound3 = 0
        ScanLoadAddress()
    End Sub


    ''' <summary>
    ''' Builds, but does not run, the address query for many clients at once. It filters Client with
    ''' sCondition, which is pasted in verbatim and must use the TM1 alias. SubLvlFetchAddress must
    ''' be called afterwards to execute the query.
    ''' </summary>
    Private Sub SubLvlScanStartAddress(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""
        If maxRows >= 0 Then
            ' With startRow 0 and maxRows 10, the first 10 clients ordered by ClientGUID are taken
            ' with TOP 10.
            If startRow = 0 Then
                m_WhereString = sCondition
                m_SubSelTopString3 = "(SELECT TOP " + maxRows.ToString() + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[AddressTypeGUID], T1.[PostcodeGUID], T3.[StateID] FROM (([Address] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString3 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) INNER JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = T1.[PostcodeGUID]) ORDER BY T1.[AddressGUID]"

            Else
                m_WhereString = sCondition
                ' Paging example: with startRow 20 and maxRows 10, ROW_NUMBER keeps clients
                ' numbered 21 through 30, since the bounds are startRow+1 and startRow+maxRows.
                m_SubSelTopString3 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString() & ")"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[AddressTypeGUID], T1.[PostcodeGUID], T3.[StateID] FROM (([Address] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString3 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) INNER JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = T1.[PostcodeGUID]) ORDER BY T1.[AddressGUID]"

            End If
        Else
            ' A negative maxRows means no paging. The whole Client table is joined as TM1, and
            ' sCondition is appended after the joins, so it filters the joined result.
            m_WhereString = sCondition
            m_SubSelTopString3 = "[Client]"
            scmdbuf = "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[AddressTypeGUID], T1.[PostcodeGUID], T3.[StateID] FROM (([Address] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString3 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID]) INNER JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = T1.[PostcodeGUID])" + m_WhereString + " ORDER BY T1.[AddressGUID] "

        End If
        cmAddressSelect2 = connDefault.GetCommand(scmdbuf, False)
    End Sub

    ''' <summary>
    ''' Runs the command prepared by SubLvlScanStartAddress into a freshly created rowAddress, then
    ''' loads the first record. Calling it before that method would use whatever command
    ''' cmAddressSelect2 last held.
    ''' </summary>
    Private Sub SubLvlFetchAddress()
        CreateNewRowAddress()
        AddressSelect2 = cmAddressSelect2.FetchData
        RcdFound3 = 0
        ScanLoadAddress()
    End Sub

    ''' <summary>
    ''' Advances the reader one record and refreshes rowAddress from it. At the end of the data,
    ''' HasMoreRows becomes False and RcdFound3 stays 0.
    ''' </summary>
    Private Sub ScanNextAddress()
        cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
        RcdFound3 = 0
        ScanLoadAddress()
    End Sub

    ''' <summary>
    ''' Advances like ScanNextAddress but copies no columns into rowAddress. Only RcdFound3 reports
    ''' whether a record exists.
    ''' </summary>
    Private Sub SkipNextAddress()
        cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
        RcdFound3 = 0
        If cmAddressSelect2.HasMoreRows Then
            RcdFound3 = 1
        End If
    End Sub

    ''' <summary>
    ''' The reader ordinals 0 to 6 follow the column order of every address SELECT in this file:
    ''' ClientGUID, AddressGUID, AddressLine1, AddressLine2, AddressTypeGUID, PostcodeGUID, StateID.
    ''' Any change to those SELECT lists must keep this order. When no row is current, rowAddress is
    ''' left untouched.
    ''' </summary>
    Private Sub ScanLoadAddress()
        Gx_mode = StatementType.Select
        If cmAddressSelect2.HasMoreRows Then
            RcdFound3 = 1
            rowAddress("ClientGUID") = dsDefault.Db.GetGuidNE(AddressSelect2, 0)
            rowAddress("AddressGUID") = dsDefault.Db.GetGuidNE(AddressSelect2, 1)
            rowAddress("AddressLine1") = dsDefault.Db.GetString(AddressSelect2, 2)
            rowAddress("AddressLine2") = dsDefault.Db.GetString(AddressSelect2, 3)
            rowAddress("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressSelect2, 4)
            rowAddress("PostcodeGUID") = dsDefault.Db.GetGuidNE(AddressSelect2, 5)
            rowAddress("StateID") = dsDefault.Db.GetInt32(AddressSelect2, 6)
            rowAddress("StateID") = dsDefault.Db.GetInt32(AddressSelect2, 6)
        End If
    End Sub

    ''' <summary>
    ''' Closes the address reader. Call this once the scan finishes, before another scan reuses
    ''' AddressSelect2.
    ''' </summary>
    Private Sub ScanEndAddress()
        AddressSelect2.Close()
    End Sub

    ''' <summary>
    ''' Raises the address updating event with rowAddress and the current Gx_mode, so handlers see
    ''' which statement type is about to run.
    ''' </summary>
    Private Sub AfterConfirmAddress()
        OnAddressUpdating(New AddressEventArgs(rowAddress, Gx_mode))
    End Sub

    Private Sub AddRowAddress()
        ClientDetailsSet.Address.AddAddressRow(rowAddress)
    End Sub

    Private Sub LoadRowContacts()
        AddRowContacts()
    End Sub

    ''' <summary>
    ''' Records the row's before-change values in the m__...Original fields and sets Gx_mode from
    ''' the row state. An Added row has no Original version in a DataRow, so its current values
    ''' serve as the originals instead.
    ''' </summary>
    Private Sub ReadRowContacts()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowContacts.RowState)
        If rowContacts.RowState <> DataRowState.Added Then
            m__ClientGUIDOriginal = rowContacts("ClientGUID", DataRowVersion.Original)
            m__ContactDateOriginal = rowContacts("ContactDate", DataRowVersion.Original)
            m__ContactTimeOriginal = rowContacts("ContactTime", DataRowVersion.Original)
            m__MessageDetailOriginal = rowContacts("MessageDetail", DataRowVersion.Original)
            m__ContactTypeIDOriginal = rowContacts("ContactTypeID", DataRowVersion.Original)
            m__LetterIDOriginal = rowContacts("LetterID", DataRowVersion.Original)
        Else
            m__ClientGUIDOriginal = rowContacts("ClientGUID")
            m__ContactDateOriginal = rowContacts("ContactDate")
            m__ContactTimeOriginal = rowContacts("ContactTime")
            m__MessageDetailOriginal = rowContacts("MessageDetail")
            m__ContactTypeIDOriginal = rowContacts("ContactTypeID")
            m__LetterIDOriginal = rowContacts("LetterID")
        End If

        ' A Deleted DataRow throws when its current values are read. Such a row is therefore
        ' replaced by a clone built from its original values, so later code can still read
        ' ClientGUID, ContactGUID and the other columns.
        _Gxremove123 = rowContacts.RowState = DataRowState.Deleted

        If _Gxremove123 Then
            rowContacts = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowContacts), ClientDetailsDataSet.ContactsRow)
        End If
    End Sub

    ''' <summary>
    ''' Rejects a contact whose ClientGUID or ContactGUID equals Guid.Empty before any SQL runs. The
    ''' message comes from the "notnullempty" resource, formatted with the field name.
    ''' </summary>
    Private Sub CheckExtendedTableContacts()
        If System.Guid.Empty.Equals(rowContacts.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
        If System.Guid.Empty.Equals(rowContacts.ContactGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Contact GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Runs after the database reports a foreign key error, to find which parent is missing. A
    ''' missing ContactTypes row raises ContactTypesForeignKeyNotFoundException, and a missing
    ''' Letters row raises LettersForeignKeyNotFoundException. Every path ends in an exception: when
    ''' both parents exist, the general ForeignKeyNotFoundException is thrown.
    ''' </summary>
    Private Sub CheckIntegrityErrorsContacts()
        Dim cmContactTypesFetch As Deklarit.Data.ReadWriteCommand
        Dim ContactTypesFetch As System.Data.IDataReader
        Dim cmLettersFetch As Deklarit.Data.ReadWriteCommand
        Dim LettersFetch As System.Data.IDataReader
        cmContactTypesFetch = connDefault.GetCommand("SELECT [ContactTypeID] FROM [ContactTypes] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)
        If cmContactTypesFetch.IDbCommand.Parameters.Count = 0 Then
            cmContactTypesFetch.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
        End If
        cmContactTypesFetch.SetParameter(0, rowContacts("ContactTypeID"))
        ContactTypesFetch = cmContactTypesFetch.FetchData
        ' The reader is closed before throwing, because the Close on the normal path would
        ' otherwise be skipped.
        If Not cmContactTypesFetch.HasMoreRows Then
            ContactTypesFetch.Close()
            Throw New ContactTypesForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Contact Types")))
        End If
        ContactTypesFetch.Close()
        ' A null LetterID skips the Letters check entirely.
        If Not rowContacts.IsLetterIDNull Then
            cmLettersFetch = connDefault.GetCommand("SELECT [LetterID] FROM [Letters] WITH (NOLOCK) WHERE [LetterID] = @LetterID ", False)
            If cmLettersFetch.IDbCommand.Parameters.Count = 0 Then
                cmLettersFetch.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", DbType.Int32))
            End If
            cmLettersFetch.SetParameter(0, rowContacts("LetterID"))
            LettersFetch = cmLettersFetch.FetchData
            ' A LetterID of 0 with no matching Letters row is not treated as missing. Only a
            ' nonzero ID that is not found throws.
            If Not cmLettersFetch.HasMoreRows AndAlso 0 <> rowContacts.LetterID Then
                LettersFetch.Close()
                Throw New LettersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Letters")))
            End If
            LettersFetch.Close()
        End If
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Inserts rowContacts. The order is: validate empty keys, raise the updating event, execute,
    ''' then map a duplicate key to ContactsDuplicateKeyException and a foreign key failure to the
    ''' exception chosen by CheckIntegrityErrorsContacts. The updated event is raised only if none
    ''' of these threw.
    ''' </summary>
    Private Sub InsertContacts()
        CheckExtendedTableContacts()
        AfterConfirmContacts()
        Dim cmContactsInsert As Deklarit.Data.ReadWriteCommand
        cmContactsInsert = connDefault.GetCommand("INSERT INTO [Contacts] ([ClientGUID], [ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [ContactTypeID], [LetterID]) VALUES (@ClientGUID, @ContactGUID, @ContactDate, @ContactTime, @MessageDetail, @ContactTypeID, @LetterID)", False)
        If cmContactsInsert.IDbCommand.Parameters.Count = 0 Then
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactGUID", DbType.Guid))
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactDate", DbType.Date))
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTime", DbType.DateTime))
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MessageDetail", DbType.AnsiString))
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
            cmContactsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", DbType.Int32))
        End If
        ' The ForeignKey and DuplicateKey bits set in ErrorMask pair with the DupKey and
        ' ForeignKeyError checks made after ExecuteStmt.
        cmContactsInsert.ErrorMask = cmContactsInsert.ErrorMask Or ErrorMask.ForeignKey
        cmContactsInsert.ErrorMask = cmContactsInsert.ErrorMask Or ErrorMask.DuplicateKey
        ' Parameter indexes 0 to 6 must follow the order in which the parameters were added above,
        ' which also matches the VALUES list.
        cmContactsInsert.SetParameterGuid(0, rowContacts("ClientGUID"))
        cmContactsInsert.SetParameterGuid(1, rowContacts("ContactGUID"))
        cmContactsInsert.SetParameterDateObject(2, rowContacts("ContactDate"))
        cmContactsInsert.SetParameterDateTimeObject(3, rowContacts("ContactTime"))
        cmContactsInsert.SetParameter(4, rowContacts("MessageDetail"))
        cmContactsInsert.SetParameter(5, rowContacts("ContactTypeID"))
        cmContactsInsert.SetParameter(6, rowContacts("LetterID"))
        cmContactsInsert.ExecuteStmt()
        If cmContactsInsert.DupKey Then
            Throw New ContactsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        If cmContactsInsert.ForeignKeyError Then
            CheckIntegrityErrorsContacts()
        End If
        OnContactsUpdated(New ContactsEventArgs(rowContacts, StatementType.Insert))
    End Sub

    ''' <summary>
    ''' Updates the Contacts row whose ContactGUID matches rowContacts. ContactGUID is not in the
    ''' SET list, so the key itself is never changed. Only foreign key errors are masked here, and
    ''' no duplicate key check follows.
    ''' </summary>
    Private Sub UpdateContacts()
        CheckExtendedTableContacts()
        AfterConfirmContacts()
        Dim cmContactsUpdate As Deklarit.Data.ReadWriteCommand
        cmContactsUpdate = connDefault.GetCommand("UPDATE [Contacts] SET [ClientGUID]=@ClientGUID, [ContactDate]=@ContactDate, [ContactTime]=@ContactTime, [MessageDetail]=@MessageDetail, [ContactTypeID]=@ContactTypeID, [LetterID]=@LetterID " + " WHERE [ContactGUID] = @ContactGUID", False)
        If cmContactsUpdate.IDbCommand.Parameters.Count = 0 Then
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactDate", DbType.Date))
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTime", DbType.DateTime))
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MessageDetail", DbType.AnsiString))
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", DbType.Int32))
            cmContactsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactGUID", DbType.Guid))
        End If
        cmContactsUpdate.ErrorMask = cmContactsUpdate.ErrorMask Or ErrorMask.ForeignKey
        cmContactsUpdate.SetParameterGuid(0, rowContacts("ClientGUID"))
        cmContactsUpdate.SetParameterDateObject(1, rowContacts("ContactDate"))
        cmContactsUpdate.SetParameterDateTimeObject(2, rowContacts("ContactTime"))
        cmContactsUpdate.SetParameter(3, rowContacts("MessageDetail"))
        cmContactsUpdate.SetParameter(4, rowContacts("ContactTypeID"))
        cmContactsUpdate.SetParameter(5, rowContacts("LetterID"))
        ' ContactGUID is bound last, at index 6, because it was the last parameter added and it
        ' belongs to the WHERE clause.
        cmContactsUpdate.SetParameterGuid(6, rowContacts("ContactGUID"))
        cmContactsUpdate.ExecuteStmt()
        If cmContactsUpdate.ForeignKeyError Then
            CheckIntegrityErrorsContacts()
        End If
        OnContactsUpdated(New ContactsEventArgs(rowContacts, StatementType.Update))
    End Sub

    ''' <summary>
    ''' Gx_mode is set to Delete before AfterConfirmContacts, so the updating event reports a
    ''' delete. After the SQL runs, the updated event fires, and only then is rowContacts marked
    ''' Deleted in the dataset.
    ''' </summary>
    Private Sub DeleteContacts()
        Gx_mode = StatementType.Delete
        AfterConfirmContacts()
        Dim cmContactsDelete As Deklarit.Data.ReadWriteCommand
        cmContactsDelete = connDefault.GetCommand("DELETE FROM [Contacts]  WHERE [ContactGUID] = @ContactGUID", False)
        If cmContactsDelete.IDbCommand.Parameters.Count = 0 Then
            cmContactsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactGUID", DbType.Guid))
        End If
        cmContactsDelete.ErrorMask = cmContactsDelete.ErrorMask Or ErrorMask.ForeignKey
        cmContactsDelete.SetParameterGuid(0, rowContacts("ContactGUID"))
        cmContactsDelete.ExecuteStmt()
        OnContactsUpdated(New ContactsEventArgs(rowContacts, StatementType.Delete))
        rowContacts.Delete()
        sMode26 = Gx_mode
        Gx_mode = StatementType.Delete
        Gx_mode = sMode26

    End Sub

    ''' <summary>
    ''' Opens the contacts cursor for the client in rowContacts.ClientGUID, ordered by ContactGUID,
    ''' and loads the first record into rowContacts.
    ''' </summary>
    Private Sub ScanStartContacts()
        cmContactsSelect2 = connDefault.GetCommand("SELECT [ClientGUID], [ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [ContactTypeID], [LetterID] FROM [Contacts] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ORDER BY [ContactGUID] ", False)
        If cmContactsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmContactsSelect2.SetParameterGuid(0, rowContacts("ClientGUID"))
        ContactsSelect2 = cmContactsSelect2.FetchData
        RcdFound26 = 0
        ScanLoadContacts()
    End Sub

    ''' <summary>
    ''' Contacts counterpart of SubLvlScanStartAddress, with the same paging rules. maxRows of 0 or
    ''' more with startRow 0 uses TOP, a nonzero startRow uses ROW_NUMBER between startRow+1 and
    ''' startRow+maxRows, and a negative maxRows joins all clients. There is no Postcode join here,
    ''' so every contact of a selected client is returned.
    ''' </summary>
    Private Sub SubLvlScanStartContacts(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                m_WhereString = sCondition
                m_SubSelTopString26 = "(SELECT TOP " + maxRows.ToString() + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ContactGUID], T1.[ContactDate], T1.[ContactTime], T1.[MessageDetail], T1.[ContactTypeID], T1.[LetterID] FROM ([Contacts] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString26 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ContactGUID]"
            Else
                m_WhereString = sCondition
                m_SubSelTopString26 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString() & ")"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ContactGUID], T1.[ContactDate], T1.[ContactTime], T1.[MessageDetail], T1.[ContactTypeID], T1.[LetterID] FROM ([Contacts] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString26 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ContactGUID]"

            End If
        Else
            m_WhereString = sCondition
            m_SubSelTopString26 = "[Client]"
            scmdbuf = "SELECT T1.[ClientGUID], T1.[ContactGUID], T1.[ContactDate], T1.[ContactTime], T1.[MessageDetail], T1.[ContactTypeID], T1.[LetterID] FROM ([Contacts] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString26 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " ORDER BY T1.[ContactGUID] "

        End If
        cmContactsSelect2 = connDefault.GetCommand(scmdbuf, False)
    End Sub

    ''' <summary>
    ''' Executes the command built by SubLvlScanStartContacts into a new rowContacts and loads the
    ''' first record.
    ''' </summary>
    Private Sub SubLvlFetchContacts()
        CreateNewRowContacts()
        ContactsSelect2 = cmContactsSelect2.FetchData
        RcdFound26 = 0
        ScanLoadContacts()
    End Sub

    Private Sub ScanNextContacts()
        cmContactsSelect2.HasMoreRows = ContactsSelect2.Read()
        RcdFound26 = 0
        ScanLoadContacts()
    End Sub

    ''' <summary>
    ''' Moves the reader forward without filling rowContacts. RcdFound26 tells whether a record was
    ''' reached.
    ''' </summary>
    Private Sub SkipNextContacts()
        cmContactsSelect2.HasMoreRows = ContactsSelect2.Read()
        RcdFound26 = 0
        If cmContactsSelect2.HasMoreRows Then
            RcdFound26 = 1
        End If
    End Sub

    ''' <summary>
    ''' Ordinals 0 to 6 match the contacts SELECT lists: ClientGUID, ContactGUID, ContactDate,
    ''' ContactTime, MessageDetail, ContactTypeID, LetterID. ContactDate and ContactTime are both
    ''' read with GetDateTime.
    ''' </summary>
    Private Sub ScanLoadContacts()
        Gx_mode = StatementType.Select
        If cmContactsSelect2.HasMoreRows Then
            RcdFound26 = 1
            rowContacts("ClientGUID") = dsDefault.Db.GetGuidNE(ContactsSelect2, 0)
            rowContacts("ContactGUID") = dsDefault.Db.GetGuidNE(ContactsSelect2, 1)
            rowContacts("ContactDate") = dsDefault.Db.GetDateTime(ContactsSelect2, 2)
            rowContacts("ContactTime") = dsDefault.Db.GetDateTime(ContactsSelect2, 3)
            rowContacts("MessageDetail") = dsDefault.Db.GetString(ContactsSelect2, 4)
            rowContacts("ContactTypeID") = dsDefault.Db.GetInt32(ContactsSelect2, 5)
            rowContacts("LetterID") = dsDefault.Db.GetInt32(ContactsSelect2, 6)
        End If
    End Sub

    ''' <summary>
    ''' Closes the contacts reader opened by ScanStartContacts or SubLvlFetchContacts.
    ''' </summary>
    Private Sub ScanEndContacts()
        ContactsSelect2.Close()
    End Sub

    ''' <summary>
    ''' Raises the contacts updating event before any write SQL runs. Insert, update and delete all
    ''' call it, so handlers see the row and Gx_mode before the database changes.
    ''' </summary>
    Private Sub AfterConfirmContacts()
        OnContactsUpdating(New ContactsEventArgs(rowContacts, Gx_mode))


    End Sub

    ''' <summary>
    ''' Appends rowContacts to the Contacts table of ClientDetailsSet.
    ''' </summary>
    Private Sub AddRowContacts()
        ClientDetailsSet.Contacts.AddContactsRow(rowContacts)
    End Sub

End Class

End Namespace
