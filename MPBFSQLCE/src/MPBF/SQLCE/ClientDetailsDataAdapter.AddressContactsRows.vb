' Writes and reads Address and Contacts rows of the client details data set against a SQL Server
' Compact database, using positional '?' commands obtained from connDefault. Insert and update for
' each table first validate the row, then raise the Updating event through AfterConfirm, run the
' statement, turn duplicate-key or foreign-key flags into typed exceptions, and finally raise the
' Updated event; Address writes are also logged. The Address scan methods share cmAddressSelect1,
' the AddressSelect1 reader and RcdFound3, and are called as ScanStartAddress, then any number of
' ScanNextAddress or SkipNextAddress, then ScanEndAddress. Most methods act on the current
' rowAddress or rowContacts field, and ReadRowContacts records the original Contacts values and
' Gx_mode from that row's state.
Option Strict On
Option Explicit On

Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Resources

Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Validator
Imports vellaLix.DB

Namespace MPBF.SQLCE

    ''' --------------------------------------------------------
    ''' <summary>
    ''' Data adapter for Client Details object
    ''' </summary>
    ''' --------------------------------------------------------
    Partial Public Class ClientDetailsDataAdapter
        Implements IDataAdapter
        Implements IClientDetailsDataAdapter


#Region " Variable Declaration "



#End Region

#Region " Address DML "

#Region " CheckConstraints "

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Checks extended table Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub CheckExtendedTableAddress()

            ' The lookup does two jobs: it proves the row's postcode exists and it supplies
            ' StateID, which is copied from Postcode rather than taken from the row.
            Dim cmd As ReadWriteCommand = connDefault.GetNewCommand( _
                "SELECT [StateID] FROM [Postcode] WHERE [PostcodeGUID] = ? " _
                , False)
            ' Parameters are added only when the command has none, so a command that already
            ' carries them keeps a single parameter list.
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmd.SetParameterGuid(0, rowAddress("PostcodeGUID"))
            Dim dr As IDataReader = cmd.FetchData()
            ' With no matching Postcode row the reader is closed before throwing, so no open
            ' reader is left behind by the exception.
            If Not cmd.HasMoreRows Then
                dr.Close()
                Throw New PostcodeForeignKeyNotFoundException( _
                    String.Format( _
                    CultureInfo.InvariantCulture, _
                    resourceManager.GetString("inex") _
                    , _
                    resourceManagerTables.GetString("Postcode") _
                    ) _
                )

            End If
            ' Overwrites the row's StateID with column 0 of the single-column result.
            rowAddress("StateID") = dsDefault.Db.GetInt32(dr, 0)
            dr.Close()

            ' These empty checks run after the lookup, so an empty PostcodeGUID that matches no
            ' Postcode row raises the foreign key exception, not the empty-value one.
            If Guid.Empty.Equals(rowAddress.AddressGUID) Then
                Throw New EmptyNotAllowedException( _
                    String.Format( _
                        resourceManager.GetString("notnullempty") _
                        , _
                        "Address GUID" _
                    )
                )
            End If
            If Guid.Empty.Equals(rowAddress.PostcodeGUID) Then
                Throw New EmptyNotAllowedException( _
                    String.Format( _
                        resourceManager.GetString("notnullempty") _
                        , _
                        "Postcode GUID" _
                    )
                )
            End If
        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Checks integrity errors for table Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub CheckIntegrityErrorsAddress()
            Dim dr As IDataReader

            ' Reached only after a write reported a foreign key failure; it checks whether the
            ' row's AddressTypeGUID exists in AddressType.
            Dim cmd1 As ReadWriteCommand = connDefault.GetNewCommand( _
                "SELECT [AddressTypeGUID] FROM [AddressType] WHERE [AddressTypeGUID] = ? " _
                , False)
            If cmd1.IDbCommand.Parameters.Count = 0 Then
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmd1.SetParameter(0, rowAddress("AddressTypeGUID"))
            dr = cmd1.FetchData()
            ' A missing address type is reported with its own exception type and the table name
            ' from resourceManagerTables.
            If Not cmd1.HasMoreRows Then
                dr.Close()
                Throw New AddressTypeForeignKeyNotFoundException( _
                    String.Format( _
                    CultureInfo.InvariantCulture, _
                    resourceManager.GetString("inex") _
                    , _
                    resourceManagerTables.GetString("Address Type") _
                    ) _
                )

            End If
            dr.Close()

            ' If the address type exists, the failure is not attributed to it and the general
            ' exception is thrown; this method never returns normally, so callers reach it only on
            ' an error path.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

#End Region

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Inserts row for table Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub InsertAddress()
            ' Validation comes before the Updating event and the statement, so a row that fails it
            ' raises no event and touches no table.
            CheckExtendedTableAddress()
            AfterConfirmAddress()
            Dim cmd1 As ReadWriteCommand = connDefault.GetNewCommand( _
                "INSERT INTO [Address] ([ClientGUID], [AddressGUID], [AddressLine1], [AddressLine2], [AddressTypeGUID], [PostcodeGUID]) " & _
                "VALUES (?, ?, ?, ?, ?, ?)" _
                , False)
            If cmd1.IDbCommand.Parameters.Count = 0 Then
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine1", SqlDbType.NVarChar, 200))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine2", SqlDbType.NVarChar, 200))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
            End If
            ' These two mask bits pair with the DupKey and ForeignKeyError flags read after
            ' ExecuteStmt; Or keeps any bits already set.
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.ForeignKeyError
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.DuplicateKeyException
            cmd1.SetParameterGuid(0, rowAddress("ClientGUID"))
            cmd1.SetParameterGuid(1, rowAddress("AddressGUID"))
            cmd1.SetParameter(2, rowAddress("AddressLine1"))
            cmd1.SetParameter(3, rowAddress("AddressLine2"))
            cmd1.SetParameter(4, rowAddress("AddressTypeGUID"))
            cmd1.SetParameterGuid(5, rowAddress("PostcodeGUID"))
            cmd1.ExecuteStmt()
            ' The duplicate check wins: a repeated AddressGUID raises AddressDuplicateKeyException
            ' and the foreign key check is not reached.
            If cmd1.DupKey Then
                Throw New AddressDuplicateKeyException(resourceManager.GetString("noupdate"))
            Else
                If cmd1.ForeignKeyError Then
                    CheckIntegrityErrorsAddress()
                End If
            End If
            ' Logging happens only when no exception was thrown; "I" marks an insert, as "U" and
            ' "D" mark update and delete below.
            Call Logger.Log("Address", "I", rowAddress)

            ' The Updated event follows the write and the log, carrying StatementType.Insert.
            OnAddressUpdated(New AddressEventArgs(Me.rowAddress, StatementType.Insert))

        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Updates row for table Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub UpdateAddress()
            CheckExtendedTableAddress()
            AfterConfirmAddress()
            ' AddressGUID is the key, so it is not among the SET columns and serves only to select
            ' the row.
            Dim cmd1 As ReadWriteCommand = connDefault.GetNewCommand( _
                "UPDATE [Address] SET [ClientGUID]=?, [AddressLine1]=?, [AddressLine2]=?, [AddressTypeGUID]=?, " & _
                                   "[PostcodeGUID]=?  WHERE [AddressGUID] = ?" _
                , False)
            ' AddressGUID is added last because its '?' sits in the WHERE clause after the five
            ' SET values, which is why it is set at index 5 below.
            If cmd1.IDbCommand.Parameters.Count = 0 Then
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine1", SqlDbType.NVarChar, 200))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine2", SqlDbType.NVarChar, 200))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Only the foreign key bit is set here, so an update checks no duplicate key.
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.ForeignKeyError
            cmd1.SetParameterGuid(0, rowAddress("ClientGUID"))
            cmd1.SetParameter(1, rowAddress("AddressLine1"))
            cmd1.SetParameter(2, rowAddress("AddressLine2"))
            cmd1.SetParameter(3, rowAddress("AddressTypeGUID"))
            cmd1.SetParameterGuid(4, rowAddress("PostcodeGUID"))
            cmd1.SetParameterGuid(5, rowAddress("AddressGUID"))
            cmd1.ExecuteStmt()
            If cmd1.ForeignKeyError Then
                CheckIntegrityErrorsAddress()
            End If
            Call Logger.Log("Address", "U", rowAddress)


            OnAddressUpdated(New AddressEventArgs(Me.rowAddress, StatementType.Update))

        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Deletes row for table Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub DeleteAddress()
            ' Gx_mode is set to Delete before AfterConfirmAddress so the Updating event reports a
            ' delete.
            Gx_mode = StatementType.Delete
            ' Refreshes StateID from Postcode before the event, without failing when the postcode
            ' is gone.
            OnDeleteControlsAddress()
            AfterConfirmAddress()
            Dim cmd1 As ReadWriteCommand = connDefault.GetNewCommand( _
                "DELETE FROM [Address]  WHERE [AddressGUID] = ?" _
                , False)
            If cmd1.IDbCommand.Parameters.Count = 0 Then
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
            End If
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.ForeignKeyError
            cmd1.SetParameterGuid(0, rowAddress("AddressGUID"))
            cmd1.ExecuteStmt()
            'Add logger information.
            Call Logger.Log("Address", "D", rowAddress)

            ' The Updated event is raised before rowAddress.Delete(), because a deleted DataRow's
            ' current values can no longer be read by handlers.
            OnAddressUpdated(New AddressEventArgs(Me.rowAddress, StatementType.Delete))

            ' Marks the row as deleted in the data set after the database row is removed.
            rowAddress.Delete()
            sMode3 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode3
        End Sub


#Region " Load Select "

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Gets data for OnDeleteControls Address Trigger
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub OnDeleteControlsAddress()
            ' Same query as CheckExtendedTableAddress, but a missing postcode is tolerated here
            ' and StateID keeps its previous value.
            Dim cmd As ReadWriteCommand = connDefault.GetNewCommand( _
                "SELECT [StateID] FROM [Postcode] WHERE [PostcodeGUID] = ? " _
                , False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmd.SetParameterGuid(0, rowAddress("PostcodeGUID"))
            Dim dr As IDataReader = cmd.FetchData()
            If cmd.HasMoreRows Then
                rowAddress("StateID") = dsDefault.Db.GetInt32(dr, 0)
            End If
            dr.Close()
        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Creates command and gets data for Address ScanStart.
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub ScanStartAddress()
            ' The INNER JOIN drops addresses whose PostcodeGUID has no Postcode row; rows are
            ' filtered by the ClientGUID already in rowAddress, so it must be set first, and
            ' ordered by AddressGUID.
            cmAddressSelect1 = connDefault.GetNewCommand( _
                "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[AddressTypeGUID], " & _
                        "T1.[PostcodeGUID], T2.[StateID] FROM ([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = " & _
                        "T1.[PostcodeGUID]) WHERE T1.[ClientGUID] = ? ORDER BY T1.[AddressGUID] " _
                , False)
            If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmAddressSelect1.SetParameterGuid(0, rowAddress("ClientGUID"))
            AddressSelect1 = cmAddressSelect1.FetchData()
            ' RcdFound3 starts at 0 and ScanLoadAddress sets it to 1 only when a row is present.
            RcdFound3 = 0
            ScanLoadAddress()
        End Sub
        ''' --------------------------------------------------------
        ''' <summary>
        ''' ScanLoad Address Method
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub ScanNextAddress()
            ' Read advances the reader and its result is stored in HasMoreRows, the flag
            ' ScanLoadAddress tests.
            cmAddressSelect1.HasMoreRows = AddressSelect1.Read()
            RcdFound3 = 0
            ScanLoadAddress()
        End Sub
        ''' --------------------------------------------------------
        ''' <summary>
        ''' Skip Same Address as last time
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub SkipNextAddress()
            ' Advances past a row without copying any column; RcdFound3 ends as 1 if a row exists
            ' and 0 at the end of the reader.
            cmAddressSelect1.HasMoreRows = AddressSelect1.Read()
            RcdFound3 = 0
            If cmAddressSelect1.HasMoreRows Then
                RcdFound3 = 1
            End If
        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Loads data from data reader and sets RcdFound3
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub ScanLoadAddress()
            ' Gx_mode becomes Select even when no row is present.
            Gx_mode = StatementType.Select
            If cmAddressSelect1.HasMoreRows Then
                RcdFound3 = 1
                ' Reader column 0 (ClientGUID) is not copied because it equals the filter value
                ' already in rowAddress; indexes 1 to 6 follow the select list, with 6 being
                ' StateID from the joined Postcode.
                rowAddress("AddressGUID") = dsDefault.Db.GetGuidNE(AddressSelect1, 1)
                rowAddress("AddressLine1") = dsDefault.Db.GetString(AddressSelect1, 2)
                rowAddress("AddressLine2") = dsDefault.Db.GetString(AddressSelect1, 3)
                rowAddress("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressSelect1, 4)
                rowAddress("PostcodeGUID") = dsDefault.Db.GetGuidNE(AddressSelect1, 5)
                rowAddress("StateID") = dsDefault.Db.GetInt32(AddressSelect1, 6)
                rowAddress("StateID") = dsDefault.Db.GetInt32(AddressSelect1, 6)
            End If
        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Close Select Command for Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub ScanEndAddress()
            ' Closes the scan reader; no ScanNextAddress or SkipNextAddress may follow until
            ' ScanStartAddress opens a new one.
            AddressSelect1.Close()


        End Sub

#End Region

        ''' --------------------------------------------------------
        ''' <summary>
        ''' After Confirmation implementation
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub AfterConfirmAddress()

            ' Raises the Updating event with the current row and Gx_mode; Insert, Update and
            ' Delete all call it before their statement runs.
            OnAddressUpdating(New AddressEventArgs(Me.rowAddress, Gx_mode))
        End Sub

#End Region

#Region " Contacts IDM "

#Region "MultiRow Load"

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Adds row for multirow table Address
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub AddRowAddress()

            ' Appends the current rowAddress to the Address table of ClientDetailsSet.
            ClientDetailsSet.Address.AddAddressRow(rowAddress)
        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' On LoadComplete:
        ''' quickly add contacts row to dataset.
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub LoadRowContacts()

            ' Delegates entirely to AddRowContacts.
            AddRowContacts()

        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Reads rowContacts.
        ''' </summary>
        ''' <remarks>
        ''' Stores original columns of table Contacts
        ''' in member fields.
        ''' </remarks>
        ''' --------------------------------------------------------
        Private Sub ReadRowContacts()
            ' Gx_mode is derived from the row's state, so the later write knows whether it
            ' inserts, updates or deletes.
            Gx_mode = Utils.Mode.FromRowState(rowContacts.RowState)
            ' Added rows have no Original version in a DataRow, so for them the current values are
            ' recorded in the m__ fields instead.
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

            'If the row is deleted, make a copy of the deleted row.
            _Gxremove123 = (rowContacts.RowState = DataRowState.Deleted)
            ' A deleted row's current values cannot be read, so rowContacts is replaced by a clone
            ' built from its original values; afterwards it refers to that clone, not the row in
            ' the table, and _Gxremove123 records that it was deleted.
            If _Gxremove123 Then
                rowContacts = CType(DataSetUtil.CloneOriginalDataRow(rowContacts), ClientDetailsDataSet.ContactsRow)
            End If
        End Sub

#End Region

#Region " CheckExtendedTable, CheckIntegrityErrors "

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Checks extended table Contacts
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub CheckExtendedTableContacts()

            ' Only empty GUIDs are checked here; ContactTypeID and LetterID are looked up only
            ' after a write reports a foreign key failure.
            If Guid.Empty.Equals(rowContacts.ClientGUID) Then
                Throw New EmptyNotAllowedException( _
                        String.Format( _
                            resourceManager.GetString("notnullempty") _
                            , _
                            "Client GUID" _
                        )
                    )
            End If
            If Guid.Empty.Equals(rowContacts.ContactGUID) Then
                Throw New EmptyNotAllowedException( _
                    String.Format( _
                        resourceManager.GetString("notnullempty") _
                        , _
                        "Contact GUID" _
                    )
                )
            End If
        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Checks integrity errors for table Contacts
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub CheckIntegrityErrorsContacts()
            Dim dr As IDataReader
            Dim cmd1 As ReadWriteCommand
            ' The contact type is checked first, so a row with both a bad type and a bad letter
            ' reports the type.
            Dim cmd As ReadWriteCommand = connDefault.GetNewCommand( _
                "SELECT [ContactTypeID] FROM [ContactTypes] WHERE [ContactTypeID] = ? " _
                 , False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
            End If
            cmd.SetParameter(0, rowContacts("ContactTypeID"))
            dr = cmd.FetchData()
            If Not cmd.HasMoreRows Then
                dr.Close()
                Throw New ContactTypesForeignKeyNotFoundException( _
                    String.Format( _
                        CultureInfo.InvariantCulture, _
                        resourceManager.GetString("inex") _
                                       , _
                        resourceManagerTables.GetString("Contact Types") _
                    ) _
                    )
            End If
            dr.Close()
            ' A null LetterID skips the Letters lookup entirely.
            If Not rowContacts.IsLetterIDNull Then

                cmd1 = connDefault.GetNewCommand( _
                    "SELECT [LetterID] FROM [Letters] WHERE [LetterID] = ? " _
                    , False)
                If cmd1.IDbCommand.Parameters.Count = 0 Then
                    cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
                End If
                cmd1.SetParameter(0, rowContacts("LetterID"))
                dr = cmd1.FetchData()

                ' A missing letter is reported only when LetterID is not 0: LetterID 7 with no
                ' Letters row raises LettersForeignKeyNotFoundException, while LetterID 0 with no
                ' row falls through to the general exception.
                If Not cmd1.HasMoreRows AndAlso 0 <> rowContacts.LetterID Then
                    dr.Close()
                    Throw New LettersForeignKeyNotFoundException( _
                    String.Format( _
                        CultureInfo.InvariantCulture, _
                        resourceManager.GetString("inex") _
                                       , _
                        resourceManagerTables.GetString("Letters") _
                    ) _
                    )
                End If
                dr.Close()


            End If

            ' Whatever the checks above find, the method ends by throwing, so it never returns
            ' normally.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

#End Region

#Region "Insert Update Delete"

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Inserts row for table Contacts
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub InsertContacts()
            ' Same order as for Address: validate, raise Updating, then write.
            CheckExtendedTableContacts()
            AfterConfirmContacts()
            Dim cmd1 As ReadWriteCommand = connDefault.GetNewCommand( _
                "INSERT INTO [Contacts] ([ClientGUID], [ContactGUID], [ContactDate], [ContactTime], " & _
                            "[MessageDetail], [ContactTypeID], [LetterID]) VALUES (?, ?, ?, ?, ?, ?, ?)" _
                , False)
            ' Bound by index in the order of the INSERT column list: ClientGUID 0 through LetterID
            ' 6.
            If cmd1.IDbCommand.Parameters.Count = 0 Then
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactDate", SqlDbType.DateTime))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTime", SqlDbType.DateTime))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("MessageDetail", SqlDbType.NText))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
            End If
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.ForeignKeyError
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.DuplicateKeyException
            cmd1.SetParameterGuid(0, rowContacts("ClientGUID"))
            cmd1.SetParameterGuid(1, rowContacts("ContactGUID"))
            ' ContactDate and ContactTime are both DateTime parameters but are filled through
            ' different setters.
            cmd1.SetParameterDateObject(2, rowContacts("ContactDate"))
            cmd1.SetParameterDateTimeObject(3, rowContacts("ContactTime"))
            cmd1.SetParameter(4, rowContacts("MessageDetail"))
            cmd1.SetParameter(5, rowContacts("ContactTypeID"))
            cmd1.SetParameter(6, rowContacts("LetterID"))
            cmd1.ExecuteStmt()
            ' A duplicate ContactGUID raises ContactsDuplicateKeyException and skips the foreign
            ' key check.
            If cmd1.DupKey Then
                Throw New ContactsDuplicateKeyException(resourceManager.GetString("noupdate"))
            Else
                If cmd1.ForeignKeyError Then
                    CheckIntegrityErrorsContacts()
                End If
            End If

            ' Raised only after the statement succeeds, carrying StatementType.Insert.
            OnContactsUpdated(New ContactsEventArgs(Me.rowContacts, StatementType.Insert))

        End Sub

        ''' --------------------------------------------------------
        ''' <summary>
        ''' Updates row for table Contacts
        ''' </summary>
        ''' --------------------------------------------------------
        Private Sub UpdateContacts()
            CheckExtendedTableContacts()
            AfterConfirmContacts()
            ' ContactGUID is the key, so it is left out of SET and used only in the WHERE clause.
            Dim cmd1 As ReadWriteCommand = connDefault.GetNewCommand( _
                "UPDATE [Contacts] " & _
                "SET [ClientGUID]=?, [ContactDate]=?, [ContactTime]=?, " & _
                    "[MessageDetail]=?, [ContactTypeID]=?, [LetterID]=?  WHERE [ContactGUID] = ?" _
                , False)
            ' ContactGUID is added last to match its '?' after the six SET values, hence index 6
            ' below.
            If cmd1.IDbCommand.Parameters.Count = 0 Then
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactDate", SqlDbType.DateTime))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTime", SqlDbType.DateTime))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("MessageDetail", SqlDbType.NText))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
                cmd1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Only the foreign key bit is set, so an update checks no duplicate key.
            cmd1.ErrorMask = cmd1.ErrorMask Or ErrorMask.ForeignKeyError
            cmd1.SetParameterGuid(0, rowContacts("ClientGUID"))
            cmd1.SetParameterDateObject(1, rowContacts("ContactDate"))
            cmd1.SetParameterDateTimeObject(2, rowContacts("ContactTime"))
            cmd1.SetParameter(3, rowContacts("MessageDetail"))
            cmd1.SetParameter(4, rowContacts("ContactTypeID"))
            cmd1.SetParameter(5, rowContacts("LetterID"))
            cmd1.SetParameterGuid(6, rowContacts("ContactGUID"))
            cmd1.ExecuteStmt()
            If cmd1.ForeignKeyError Then
                CheckIntegrityErrorsContacts()
            End If

            ' Raised only after the statement succeeds, carrying StatementType.Update.
            OnContactsUpdated(New ContactsEventArgs(Me.rowContacts, StatementType.Update))

        End Sub

#End Region


#End Region


    End Class

End Namespace
