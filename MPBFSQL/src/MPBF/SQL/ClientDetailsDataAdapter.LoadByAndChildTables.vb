' Fills the ClientDetailsSet dataset, a root Client table plus the eight tables grouped in "child
' table" regions (ClientMedications, Contacts, Address, Phone, Email, Referral, ClientSupplements,
' ClientMedicalConditions), and reads one aggregate from the Appointments table. Each LoadBy
' method puts all nine tables into bulk-load mode, hands the reading to its matching ScanBy
' method, ends bulk loading, restores the dataset's EnforceConstraints value and points rowClient
' at the last Client row. Each child table has a create, start, loop and end set of helpers that
' share a class-level current-row field, such as rowPhone, and a numbered RcdFound field that
' keeps the loop going while it is nonzero. GetFirstAppointmentDate0 runs a parameterised MIN
' query through connDefault and leaves its answer in X38Appoint as well as returning it.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports DeKlarit.Security
Imports DeKlarit.Data
Imports Deklarit.DeKlarit.Common
Imports DeKlarit.Data.ExceptionHandling
Imports DeKlarit.Data.Collections.Filter
Imports DeKlarit.Data.Collections.Sorting
Imports vellaLix.MPBF
Imports vellaLix.MPBF.Exceptions
Imports vellaLix.MPBF.SQL.TableAdapters
Imports Deklarit.EntityLogging
Imports DeKlarit.Data.ChangeTracking

Namespace MPBF.SQL

    Partial Public Class ClientDetailsDataAdapter
        Implements IDataAdapter, IClientDetailsDataAdapter

#Region "------------  Load Methods by Client ------------ "

        ''' <summary>
        ''' Loads the rows chosen by ScanByClientCreatedBy. startRow and maxRows are passed through
        ''' unchanged, so paging follows whatever that scan applies. The nine BeginLoadData calls
        ''' come first so that every table the scan may write to is already in load mode. In
        ''' ADO.NET, load mode suspends change notifications, index maintenance and constraint
        ''' checks until EndLoadData.
        ''' </summary>
        Private Sub LoadByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Captured before any table enters load mode, so the line after the EndLoadData calls
            ' can put back the caller's value whatever happens to it during the scan.
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            ' Child tables enter load mode before Client, and they leave it below in the same
            ' order. Client is last in both lists.
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ' All database reading for this load happens inside this call; this method only
            ' brackets it. No Try/Finally surrounds it, so if the scan throws, the tables stay in
            ' load mode and the flag is not restored.
            ScanByClientCreatedBy(startRow, maxRows)
            ' In ADO.NET, EndLoadData turns constraints and indexes back on for the table and
            ' throws a ConstraintException if the loaded rows break a key or relation rule. A bad
            ' scan result therefore surfaces here, not inside the scan.
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            ' Puts back the EnforceConstraints value captured on entry. If the scan never changed
            ' it, this assignment has no effect.
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            ' Guards against an empty Client table. Without it, Client(-1) would be indexed and
            ' throw. When the table is empty, rowClient keeps whatever row it held before the
            ' call.
            If Me.ClientDetailsSet.Client.Count > 0 Then
                ' Picks the last row by position in the table's row collection. With three Client
                ' rows, Count is 3 and index 2 is used. The choice is by position, not by any key
                ' value.
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Same bracketing as LoadByClientCreatedBy, but the rows come from
        ''' ScanByClientEntryTypeID. The paging arguments are forwarded untouched, and the rowClient
        ''' rules on empty and non-empty tables are the same.
        ''' </summary>
        Private Sub LoadByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            ' Any table a scan fills must appear in both the Begin and End lists of every LoadBy
            ' method. Otherwise it is filled with notifications and constraint checks still
            ' active.
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByClientEntryTypeID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            ' As in each LoadBy method, this restore runs only after all nine EndLoadData calls
            ' have succeeded.
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Wraps ScanByClientTitleGUID in the shared load-mode bracket. rowClient ends up on the
        ''' last Client row present afterwards, which may include rows loaded by earlier calls,
        ''' because nothing here clears the tables first.
        ''' </summary>
        Private Sub LoadByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByClientTitleGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Wraps ScanByOccupationGUID in the same bracket. The Begin and End lists must stay in
        ''' step, because each table put into load mode here is taken out again only by its own
        ''' EndLoadData call below.
        ''' </summary>
        Private Sub LoadByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByOccupationGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByPreferredPaymentTypeGUID with the same nine BeginLoadData/EndLoadData
        ''' pairs and the same EnforceConstraints save and restore.
        ''' </summary>
        Private Sub LoadByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByPreferredPaymentTypeGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByHealthFundGUID. startRow and maxRows reach the scan exactly as given;
        ''' this method neither checks nor adjusts them.
        ''' </summary>
        Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByHealthFundGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByEthnicityGUID. The same exception behaviour applies: a throw from the
        ''' scan skips every EndLoadData call and the restore.
        ''' </summary>
        Private Sub LoadByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByEthnicityGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByLastName with the same load-mode handling. Afterwards rowClient refers to
        ''' the final row in the Client table, if there is one.
        ''' </summary>
        Private Sub LoadByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByLastName(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByFirstName with the same load-mode handling as the other LoadBy methods;
        ''' only the scan call differs.
        ''' </summary>
        Private Sub LoadByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByFirstName(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByThirdPartyBillableGUID, using the same table order and the same rowClient
        ''' update on a non-empty Client table.
        ''' </summary>
        Private Sub LoadByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByThirdPartyBillableGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByBenefitTypeGUID with the identical sequence. A change to the table list
        ''' here has to be repeated in every LoadBy method.
        ''' </summary>
        Private Sub LoadByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByBenefitTypeGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets ScanByMaritalStatusGUID, the last of the index-specific loads, with the same
        ''' save, load mode, scan, end, restore and last-row steps.
        ''' </summary>
        Private Sub LoadByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim restoreEnforceConstraints As Boolean = Me.ClientDetailsSet.EnforceConstraints
            Me.ClientDetailsSet.ClientMedicalConditions.BeginLoadData()
            Me.ClientDetailsSet.ClientSupplements.BeginLoadData()
            Me.ClientDetailsSet.Referral.BeginLoadData()
            Me.ClientDetailsSet.Email.BeginLoadData()
            Me.ClientDetailsSet.Phone.BeginLoadData()
            Me.ClientDetailsSet.Address.BeginLoadData()
            Me.ClientDetailsSet.Contacts.BeginLoadData()
            Me.ClientDetailsSet.ClientMedications.BeginLoadData()
            Me.ClientDetailsSet.Client.BeginLoadData()
            ScanByMaritalStatusGUID(startRow, maxRows)
            Me.ClientDetailsSet.ClientMedicalConditions.EndLoadData()
            Me.ClientDetailsSet.ClientSupplements.EndLoadData()
            Me.ClientDetailsSet.Referral.EndLoadData()
            Me.ClientDetailsSet.Email.EndLoadData()
            Me.ClientDetailsSet.Phone.EndLoadData()
            Me.ClientDetailsSet.Address.EndLoadData()
            Me.ClientDetailsSet.Contacts.EndLoadData()
            Me.ClientDetailsSet.ClientMedications.EndLoadData()
            Me.ClientDetailsSet.Client.EndLoadData()
            Me.ClientDetailsSet.EnforceConstraints = restoreEnforceConstraints
            If Me.ClientDetailsSet.Client.Count > 0 Then
                rowClient = Me.ClientDetailsSet.Client(ClientDetailsSet.Client.Count - 1)
            End If
        End Sub

#End Region


#Region "----------  LOAD for 'Clientmedications' child table ------------ "

        ''' <summary>
        ''' Creates a detached row with the ClientMedications schema and stores it in the shared
        ''' rowClientMedications field. NewClientMedicationsRow does not add the row to the table.
        ''' </summary>
        Private Sub CreateNewRowClientmedications()
            rowClientMedications = Me.ClientDetailsSet.ClientMedications.NewClientMedicationsRow()
        End Sub

        ''' <summary>
        ''' Sets rowClientMedications to a fresh blank row before starting the scan, so the field
        ''' never holds a row from an earlier load when ScanStartClientmedications runs.
        ''' </summary>
        Private Sub LoadChildClientmedications()
            CreateNewRowClientmedications()
            ScanStartClientmedications()
        End Sub

        ''' <summary>
        ''' Loop over ClientMedications records that runs while RcdFound23 is nonzero. Each pass
        ''' gives the current row field to LoadRowClientmedications, then replaces the field with a
        ''' new blank row, so the next record cannot overwrite the one just handled, then advances.
        ''' ScanEndClientmedications runs once after the loop ends.
        ''' </summary>
        Private Sub LoadDataClientmedications()
            ' If RcdFound23 is already zero on entry, the body never runs and only the end step
            ' executes. The loop stops only when calls in the body set the field to zero.
            While RcdFound23 <> 0
                LoadRowClientmedications()
                CreateNewRowClientmedications()
                ScanNextClientmedications()
            End While
            ScanEndClientmedications()
        End Sub

        ''' <summary>
        ''' Same body as LoadDataClientmedications, using the same RcdFound23 and
        ''' rowClientMedications fields. Because both loops share that state, only one scan of this
        ''' table can be in progress at a time.
        ''' </summary>
        Private Sub SubLoadDataClientmedications()
            While RcdFound23 <> 0
                LoadRowClientmedications()
                CreateNewRowClientmedications()
                ScanNextClientmedications()
            End While
            ScanEndClientmedications()
        End Sub

#End Region

#Region "----------  LOAD for 'Contacts' child table ------------ "

        ''' <summary>
        ''' Replaces rowContacts with a new detached Contacts row. The previous row object is left
        ''' as it was, so a row already handed to LoadRowContacts is unaffected.
        ''' </summary>
        Private Sub CreateNewRowContacts()
            rowContacts = Me.ClientDetailsSet.Contacts.NewContactsRow()
        End Sub

        ''' <summary>
        ''' Gives rowContacts a blank row, then opens the Contacts scan. LoadDataContacts or
        ''' SubLoadDataContacts relies on this having run first, because both loops test RcdFound26
        ''' immediately.
        ''' </summary>
        Private Sub LoadChildContacts()
            CreateNewRowContacts()
            ScanStartContacts()
        End Sub

        ''' <summary>
        ''' Walks the Contacts records while RcdFound26 is nonzero: load the current row, allocate
        ''' the next blank one, advance. After the last pass, one unused blank row remains in
        ''' rowContacts and is not passed to LoadRowContacts here.
        ''' </summary>
        Private Sub LoadDataContacts()
            While RcdFound26 <> 0
                LoadRowContacts()
                CreateNewRowContacts()
                ScanNextContacts()
            End While
            ScanEndContacts()
        End Sub

        ''' <summary>
        ''' Identical to LoadDataContacts, with the same RcdFound26 stop condition and the same
        ''' closing ScanEndContacts call.
        ''' </summary>
        Private Sub SubLoadDataContacts()
            While RcdFound26 <> 0
                LoadRowContacts()
                CreateNewRowContacts()
                ScanNextContacts()
            End While
            ScanEndContacts()
        End Sub

#End Region

#Region "----------  LOAD for 'Address' child table ------------ "

        ''' <summary>
        ''' Allocates a fresh detached Address row in rowAddress. Creating it does not change the
        ''' Address table's row count.
        ''' </summary>
        Private Sub CreateNewRowAddress()
            rowAddress = Me.ClientDetailsSet.Address.NewAddressRow()
        End Sub

        ''' <summary>
        ''' Prepares the row and starts the Address scan. The ScanStart call comes second so that
        ''' rowAddress is already a fresh row when scanning begins.
        ''' </summary>
        Private Sub LoadChildAddress()
            CreateNewRowAddress()
            ScanStartAddress()
        End Sub

        ''' <summary>
        ''' Loops while RcdFound3 is nonzero. A new blank row is created between LoadRowAddress and
        ''' ScanNextAddress, so each record gets its own row object. ScanEndAddress runs exactly
        ''' once, even when no record was found.
        ''' </summary>
        Private Sub LoadDataAddress()
            While RcdFound3 <> 0
                LoadRowAddress()
                CreateNewRowAddress()
                ScanNextAddress()
            End While
            ScanEndAddress()
        End Sub

        ''' <summary>
        ''' Same loop as LoadDataAddress, driven by the shared RcdFound3 and rowAddress fields.
        ''' </summary>
        Private Sub SubLoadDataAddress()
            While RcdFound3 <> 0
                LoadRowAddress()
                CreateNewRowAddress()
                ScanNextAddress()
            End While
            ScanEndAddress()
        End Sub

#End Region

#Region "----------  LOAD for 'Phone' child table ------------ "

        ''' <summary>
        ''' Sets rowPhone to a new detached row built from the Phone table's schema.
        ''' </summary>
        Private Sub CreateNewRowPhone()
            rowPhone = Me.ClientDetailsSet.Phone.NewPhoneRow()
        End Sub

        ''' <summary>
        ''' Allocates the first Phone row, then starts the scan that the data loops below continue.
        ''' </summary>
        Private Sub LoadChildPhone()
            CreateNewRowPhone()
            ScanStartPhone()
        End Sub

        ''' <summary>
        ''' Runs while RcdFound54 is nonzero, pairing each LoadRowPhone with a fresh row and a
        ''' ScanNextPhone call. If the body never clears RcdFound54, the loop does not end.
        ''' </summary>
        Private Sub LoadDataPhone()
            While RcdFound54 <> 0
                LoadRowPhone()
                CreateNewRowPhone()
                ScanNextPhone()
            End While
            ScanEndPhone()
        End Sub

        ''' <summary>
        ''' Duplicate form of LoadDataPhone, sharing RcdFound54 and rowPhone, and ending with the
        ''' same single ScanEndPhone call.
        ''' </summary>
        Private Sub SubLoadDataPhone()
            While RcdFound54 <> 0
                LoadRowPhone()
                CreateNewRowPhone()
                ScanNextPhone()
            End While
            ScanEndPhone()
        End Sub

#End Region

#Region "----------  LOAD for 'Email' child table ------------ "

        ''' <summary>
        ''' Replaces rowEmail with a new detached Email row ready for the next record.
        ''' </summary>
        Private Sub CreateNewRowEmail()
            rowEmail = Me.ClientDetailsSet.Email.NewEmailRow()
        End Sub

        ''' <summary>
        ''' Starts the Email scan with rowEmail already holding a fresh row.
        ''' </summary>
        Private Sub LoadChildEmail()
            CreateNewRowEmail()
            ScanStartEmail()
        End Sub

        ''' <summary>
        ''' Loops while RcdFound32 is nonzero. The blank row created after the last match stays in
        ''' rowEmail and is not passed to LoadRowEmail by this loop.
        ''' </summary>
        Private Sub LoadDataEmail()
            While RcdFound32 <> 0
                LoadRowEmail()
                CreateNewRowEmail()
                ScanNextEmail()
            End While
            ScanEndEmail()
        End Sub

        ''' <summary>
        ''' Same steps as LoadDataEmail, using the same RcdFound32 flag, so its stop condition and
        ''' closing call are identical.
        ''' </summary>
        Private Sub SubLoadDataEmail()
            While RcdFound32 <> 0
                LoadRowEmail()
                CreateNewRowEmail()
                ScanNextEmail()
            End While
            ScanEndEmail()
        End Sub

#End Region

#Region "----------  LOAD for 'Referral' child table ------------ "

        ''' <summary>
        ''' Sets rowReferral to a new detached row from the Referral table.
        ''' </summary>
        Private Sub CreateNewRowReferral()
            rowReferral = Me.ClientDetailsSet.Referral.NewReferralRow()
        End Sub

        ''' <summary>
        ''' Allocates a blank Referral row, then opens the scan. Calling ScanStartReferral first
        ''' would leave rowReferral holding whatever row it held before.
        ''' </summary>
        Private Sub LoadChildReferral()
            CreateNewRowReferral()
            ScanStartReferral()
        End Sub

        ''' <summary>
        ''' Iterates while RcdFound60 is nonzero, loading, reallocating and advancing in that order.
        ''' ScanEndReferral runs after the last record, or straight away if there were none.
        ''' </summary>
        Private Sub LoadDataReferral()
            While RcdFound60 <> 0
                LoadRowReferral()
                CreateNewRowReferral()
                ScanNextReferral()
            End While
            ScanEndReferral()
        End Sub

        ''' <summary>
        ''' Mirrors LoadDataReferral exactly, with the same flag and the same end call.
        ''' </summary>
        Private Sub SubLoadDataReferral()
            While RcdFound60 <> 0
                LoadRowReferral()
                CreateNewRowReferral()
                ScanNextReferral()
            End While
            ScanEndReferral()
        End Sub

#End Region

#Region "----------  LOAD for 'Clientsupplements' child table ------------ "

        ''' <summary>
        ''' Assigns a new detached ClientSupplements row to rowClientSupplements.
        ''' </summary>
        Private Sub CreateNewRowClientsupplements()
            rowClientSupplements = Me.ClientDetailsSet.ClientSupplements.NewClientSupplementsRow()
        End Sub

        ''' <summary>
        ''' Seeds rowClientSupplements with a fresh row, then starts the ClientSupplements scan.
        ''' </summary>
        Private Sub LoadChildClientsupplements()
            CreateNewRowClientsupplements()
            ScanStartClientsupplements()
        End Sub

        ''' <summary>
        ''' Runs while RcdFound24 is nonzero. Creating the new row before ScanNextClientsupplements
        ''' means the advance step always sees a blank current row.
        ''' </summary>
        Private Sub LoadDataClientsupplements()
            While RcdFound24 <> 0
                LoadRowClientsupplements()
                CreateNewRowClientsupplements()
                ScanNextClientsupplements()
            End While
            ScanEndClientsupplements()
        End Sub

        ''' <summary>
        ''' Same loop as LoadDataClientsupplements, keyed on RcdFound24 and finishing with
        ''' ScanEndClientsupplements.
        ''' </summary>
        Private Sub SubLoadDataClientsupplements()
            While RcdFound24 <> 0
                LoadRowClientsupplements()
                CreateNewRowClientsupplements()
                ScanNextClientsupplements()
            End While
            ScanEndClientsupplements()
        End Sub

#End Region

#Region "----------  LOAD for 'Clientmedicalconditions' child table ------------ "

        ''' <summary>
        ''' Assigns a new detached ClientMedicalConditions row to rowClientMedicalConditions.
        ''' </summary>
        Private Sub CreateNewRowClientmedicalconditions()
            rowClientMedicalConditions = Me.ClientDetailsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
        End Sub

        ''' <summary>
        ''' Allocates the first blank row, then starts the ClientMedicalConditions scan.
        ''' </summary>
        Private Sub LoadChildClientmedicalconditions()
            CreateNewRowClientmedicalconditions()
            ScanStartClientmedicalconditions()
        End Sub

        ''' <summary>
        ''' Loops while RcdFound22 is nonzero: load, reallocate, advance.
        ''' ScanEndClientmedicalconditions runs once afterwards.
        ''' </summary>
        Private Sub LoadDataClientmedicalconditions()
            While RcdFound22 <> 0
                LoadRowClientmedicalconditions()
                CreateNewRowClientmedicalconditions()
                ScanNextClientmedicalconditions()
            End While
            ScanEndClientmedicalconditions()
        End Sub

        ''' <summary>
        ''' Same as LoadDataClientmedicalconditions, sharing RcdFound22 and the current-row field.
        ''' </summary>
        Private Sub SubLoadDataClientmedicalconditions()
            While RcdFound22 <> 0
                LoadRowClientmedicalconditions()
                CreateNewRowClientmedicalconditions()
                ScanNextClientmedicalconditions()
            End While
            ScanEndClientmedicalconditions()
        End Sub

#End Region

#Region "----------  ADD Methods for root table ------------ "

        ''' <summary>
        ''' Appends rowClient to the Client table. In ADO.NET, adding a row that already belongs to
        ''' a table raises an ArgumentException, so each call needs a row that no table has taken
        ''' yet.
        ''' </summary>
        Private Sub AddRowClient()
            ClientDetailsSet.Client.AddClientRow(rowClient)
        End Sub

#End Region


        ''' <summary>
        ''' Returns the earliest AppointmentDate stored for clientGUID. When there is none, it
        ''' returns the Date default, Date.MinValue, because VB converts Nothing to that value.
        ''' </summary>
        Private Function GetFirstAppointmentDate0(ByVal clientGUID As Guid) As Date
            ' Cleared first so that a date left over from an earlier call cannot be returned when
            ' this query yields no value.
            X38Appoint = Nothing
            Dim Reader As IDataReader
            Dim Cmd As ReadWriteCommand
            ' MIN returns a single row holding NULL when the client has no appointments. The SQL
            ' Server hint WITH (NOLOCK) reads without shared locks, so the result can include
            ' uncommitted appointment rows.
            Cmd = connDefault.GetCommand("SELECT MIN([AppointmentDate]) FROM [Appointments] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            ' The parameter is added only when the command has none. If GetCommand hands back a
            ' command that already carries @ClientGUID, it does not get a duplicate.
            If Cmd.IDbCommand.Parameters.Count = 0 Then
                Cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
            End If
            ' Index 0 is the single @ClientGUID parameter, matching the one placeholder in the SQL
            ' text.
            Cmd.SetParameterGuid(0, clientGUID)
            Reader = Cmd.FetchData()
            ' The value is read only when a row is present. Otherwise X38Appoint stays Nothing
            ' from the reset above.
            If Cmd.HasMoreRows Then
                ' A NULL minimum maps to Nothing and comes back as Date.MinValue. For a client
                ' with appointments on two different dates, the earlier one is returned.
                If Reader.IsDBNull(0) Then
                    X38Appoint = Nothing
                Else
                    X38Appoint = Reader.GetDateTime(0)
                End If
            End If
            ' Closed on the normal path before returning. An exception from FetchData or
            ' GetDateTime skips this call, because no Finally block surrounds it.
            Reader.Close()
            ' The value also stays in X38Appoint after the call, where other members of the class
            ' can still read it.
            Return X38Appoint
        End Function

    End Class


End Namespace
