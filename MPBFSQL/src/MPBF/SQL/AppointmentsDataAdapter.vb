' Saves pending changes from an AppointmentsDataSet to the Appointments table inside one
' transaction. Update_Override walks the changed rows and calls ReadRowAppointments on each. It
' then routes the row to insert, delete or update. For an insert,
' CheckExtendedTableAppointments_Override first looks up the referenced Client, Users and Items
' records and fills the row's display columns before the INSERT runs. The per-row methods take no
' parameters: they share the current row through rowAppointments and the open transaction through
' connDefault, so they only work while Update_Override's loop is running.
Imports MPBF
Imports vellaLix.MPBF


Imports vellaLix.MPBF.SQL.Utility

Namespace MPBF.SQL
''' <summary>
''' Implementation code for AppointmentsDataAdapter class.
''' </summary>
Partial Public Class AppointmentsDataAdapter
    Implements IAppointmentsDataAdapter1, IDataAdapter, vellaLix.MPBF.IAppointmentsDataAdapter

    ''' <summary>
    ''' The dataset being saved. It is Nothing when Update_Override was passed a DataSet of another
    ''' type, which sends it down the ArgumentException path.
    ''' </summary>
    Private AppointmentsSet As AppointmentsDataSet
    ''' <summary>
    ''' Passed to dsDefault.GetReadWriteConnection when Update_Override obtains connDefault.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The row currently being saved. It doubles as the For Each variable in Update_Override, so
    ''' the insert and lookup methods read and write this row directly.
    ''' </summary>
    Private rowAppointments As AppointmentsDataSet.AppointmentsRow
    Private fillDataParameters() As Common.DbParameter
    Private ReadOnly m_SelectString6 As String

    Public Event AppointmentsUpdated As AppointmentsUpdateEventHandler
    Public Event AppointmentsUpdating As AppointmentsUpdateEventHandler

    Private RcdFound6 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' When True for a changed row that was not added, Update_Override deletes the row instead of
    ''' updating it. The value is read only after ReadRowAppointments has run for that row.
    ''' </summary>
    Private _Gxremove As Boolean

    ''' <summary>
    ''' These three flags are passed to Db.GetString alongside the client name columns and read
    ''' afterwards to choose the ClientFirstLastName format.
    ''' </summary>
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private _Condition As Boolean
    ''' <summary>
    ''' Client name parts from the last Client lookup. They hold only between that lookup and the
    ''' name formatting that follows it.
    ''' </summary>
    Private m_LastName As String
    Private m_FirstName As String
    Private m_PreferredName As String

    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager, resourceManagerTables As Resources.ResourceManager

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect1 As IDataReader
    Private cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect2 As IDataReader
    Private cmAppointmentsSelect3 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect3 As IDataReader
    Private cmAppointmentsSelect4 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect4 As IDataReader
    Private cmAppointmentsSelect5 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect5 As IDataReader
    Private cmAppointmentsSelect6 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect6 As IDataReader
    Private cmAppointmentsSelect7 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect7 As IDataReader
    Private cmAppointmentsSelect10 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect10 As IDataReader
    Private Gx_mode As StatementType
    Private sMode6 As StatementType

    Private m__AppointmentCreatedOriginal As Object
    Private m__ReminderSentOriginal As Object
    Private m__ClientHasArrivedOriginal As Object
    Private m__AppointmentConfirmationLetterOriginal As Object
    Private m__AppointmentConfirmationLetterSentOriginal As Object
    Private m__AllDayOriginal As Object
    Private m__TypeIDOriginal As Object
    Private m__StatusIDOriginal As Object
    Private m__AppointmentCancelledOriginal As Object
    Private m__AppointmentTypeIDOriginal As Object
    Private m__AppointmentInvoicedOriginal As Object
    Private m__AppointmentLastUpdatedOriginal As Object
    Private m__AppointmentNotesOriginal As Object
    Private m__AppointmentStartTimeOriginal As Object
    Private m__AppointmentEndTimeOriginal As Object
    Private m__RecurrenceInfoOriginal As Object
    Private m__ReminderInfoOriginal As Object
    Private m__AppointmentConfirmationLetterDateOriginal As Object
    Private m__OutlookEntryIDOriginal As Object
    Private m__AppointmentReferralGUIDOriginal As Object
    Private m__AppointmentGLGUIDOriginal As Object
    Private m__ClientGUIDOriginal As Object
    Private m__CancellationReasonGUIDOriginal As Object
    Private m__AppointmentCreatedByOriginal As Object
    Private m__PractitionerIDOriginal As Object
    Private m__LabelIDOriginal As Object
    Private m__AppointmentItemGUIDOriginal As Object


    ''' <summary>
    ''' Returns 0 whether or not any rows were written. Any exception rolls back the whole
    ''' transaction and is rethrown. Because AcceptChanges runs only after Commit, a failed save
    ''' leaves every row with its pending RowState so it can be retried.
    ''' </summary>
    Public Function Update_Override(ByVal dataSet As System.Data.DataSet) As Integer Implements IAppointmentsDataAdapter1.Update_Override

        InitializeMembers()


        ' Another DataSet type gives Nothing here, before a transaction exists, and like Nothing
        ' goes on to the check below.
        AppointmentsSet = TryCast(dataSet, AppointmentsDataSet)

        ' The connection is fetched before the dataset check, so the error branch below also has
        ' to call Cleanup.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not AppointmentsSet Is Nothing Then
            Try

                connDefault.BeginTransaction()

                ' Each row is assigned to the rowAppointments field, which is how the per-row
                ' methods below receive it.
                For Each rowAppointments In AppointmentsSet.Appointments

                    ' Unchanged rows are skipped entirely and cause no database work.
                    If (Deklarit.Data.Helpers.IsRowChanged(rowAppointments)) Then
                        ReadRowAppointments()

                        ' Added rows are inserted. Any other changed row is deleted when _Gxremove
                        ' is set and updated otherwise.
                        If (rowAppointments.RowState = System.Data.DataRowState.Added) Then
                            InsertAppointments_Override()

                        Else

                            If (_Gxremove) Then
                                Delete_Override()

                            Else
                                UpdateAppointments_Override()

                            End If

                        End If

                    End If

                Next


                ' Commit happens only after every changed row has been processed, so all rows are
                ' saved together or none are.
                connDefault.Commit()
                ' AcceptChanges resets the RowState of all rows in the dataset, so calling
                ' Update_Override again does not save the same changes twice.
                dataSet.AcceptChanges()

            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                ' Cleanup runs on both the success path and the rollback path.
                Cleanup()
            End Try

        Else
            ' No transaction was begun on this path, so only Cleanup is needed before throwing.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0


    End Function

    ''' <summary>
    ''' The order is: lookups and validation, then AfterConfirmAppointments, then the INSERT. A
    ''' missing client, practitioner or item, or an empty GUID, therefore stops the row before
    ''' anything is written. On success the row is logged, the AppointmentsUpdated event is raised
    ''' and EndLevelAppointments runs.
    ''' </summary>
    Private Sub InsertAppointments_Override()

        CheckExtendedTableAppointments_Override()
        AfterConfirmAppointments()

        ' The 29 placeholders line up with parameter indexes 0 to 28 in the SetParameter calls
        ' below, from @AppointmentDate at 0 to @AppointmentItemGUID at 28. Adding a column means
        ' changing the SQL, the Add list and the Set calls together, keeping the same order.
        Dim scmdbuf As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Appointments] ([AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent], [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationLetterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [AppointmentTypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], [AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID], [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreatedBy], [PractitionerID], [LabelID], [AppointmentItemGUID]) VALUES (@AppointmentDate, @AppointmentGUID, @AppointmentCreated, @ReminderSent, @ClientHasArrived, @AppointmentConfirmationLetter, @AppointmentConfirmationLetterSent, @AllDay, @TypeID, @StatusID, @AppointmentCancelled, @AppointmentTypeID, @AppointmentInvoiced, @AppointmentLastUpdated, @AppointmentNotes, @AppointmentStartTime, @AppointmentEndTime, @RecurrenceInfo, @ReminderInfo, @AppointmentConfirmationLetterDate, @OutlookEntryID, @AppointmentReferralGUID, @AppointmentGLGUID, @ClientGUID, @CancellationReasonGUID, @AppointmentCreatedBy, @PractitionerID, @LabelID, @AppointmentItemGUID)", False)
        ' The Count = 0 check means parameters are added only once for a given command object, so
        ' later inserts set values on the existing parameters.
        If scmdbuf.IDbCommand.Parameters.Count = 0 Then
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentDate", DbType.Date))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreated", DbType.DateTime))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderSent", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHasArrived", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetter", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterSent", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AllDay", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TypeID", DbType.Int32))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StatusID", DbType.Int32))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCancelled", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentTypeID", DbType.Int32))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentInvoiced", DbType.Boolean))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentLastUpdated", DbType.DateTime))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentNotes", DbType.AnsiString))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentStartTime", DbType.DateTime))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentEndTime", DbType.DateTime))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RecurrenceInfo", DbType.AnsiString))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderInfo", DbType.AnsiString))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterDate", DbType.Date))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OutlookEntryID", DbType.AnsiString, 256))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentReferralGUID", DbType.Guid))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGLGUID", DbType.Guid))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", DbType.Int32))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", DbType.Int32))
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
        End If
        ' These bits are set before execution because the code checks DupKey and ForeignKeyError
        ' after ExecuteStmt to decide which error to raise.
        scmdbuf.ErrorMask = (scmdbuf.ErrorMask Or Deklarit.Data.ErrorMask.DupKeyAllowed)
        scmdbuf.ErrorMask = (scmdbuf.ErrorMask Or Deklarit.Data.ErrorMask.FKAllowed)
        ' AppointmentDate here is the value CheckExtendedTableAppointments_Override has just
        ' derived from AppointmentStartTime, not the value the caller supplied.
        scmdbuf.SetParameterDateObject(0, rowAppointments("AppointmentDate"))
        scmdbuf.SetParameterGuid(1, rowAppointments("AppointmentGUID"))
        scmdbuf.SetParameterDateTimeObject(2, rowAppointments("AppointmentCreated"))
        scmdbuf.SetParameter(3, rowAppointments("ReminderSent"))
        scmdbuf.SetParameter(4, rowAppointments("ClientHasArrived"))
        scmdbuf.SetParameter(5, rowAppointments("AppointmentConfirmationLetter"))
        scmdbuf.SetParameter(6, rowAppointments("AppointmentConfirmationLetterSent"))
        scmdbuf.SetParameter(7, rowAppointments("AllDay"))
        scmdbuf.SetParameter(8, rowAppointments("TypeID"))
        scmdbuf.SetParameter(9, rowAppointments("StatusID"))
        scmdbuf.SetParameter(10, rowAppointments("AppointmentCancelled"))
        scmdbuf.SetParameter(11, rowAppointments("AppointmentTypeID"))
        scmdbuf.SetParameter(12, rowAppointments("AppointmentInvoiced"))
        scmdbuf.SetParameterDateTimeObject(13, rowAppointments("AppointmentLastUpdated"))
        scmdbuf.SetParameter(14, rowAppointments("AppointmentNotes"))
        scmdbuf.SetParameterDateTimeObject(15, rowAppointments("AppointmentStartTime"))
        scmdbuf.SetParameterDateTimeObject(16, rowAppointments("AppointmentEndTime"))
        scmdbuf.SetParameter(17, rowAppointments("RecurrenceInfo"))
        scmdbuf.SetParameter(18, rowAppointments("ReminderInfo"))
        scmdbuf.SetParameterDate(19, rowAppointments("AppointmentConfirmationLetterDate"))
        scmdbuf.SetParameterString(20, rowAppointments("OutlookEntryID"))
        scmdbuf.SetParameterGuid(21, rowAppointments("AppointmentReferralGUID"))
        scmdbuf.SetParameterGuid(22, rowAppointments("AppointmentGLGUID"))
        scmdbuf.SetParameterGuid(23, rowAppointments("ClientGUID"))
        scmdbuf.SetParameterGuid(24, rowAppointments("CancellationReasonGUID"))
        scmdbuf.SetParameter(25, rowAppointments("AppointmentCreatedBy"))
        scmdbuf.SetParameter(26, rowAppointments("PractitionerID"))
        scmdbuf.SetParameter(27, rowAppointments("LabelID"))
        scmdbuf.SetParameter(28, rowAppointments("AppointmentItemGUID"))
        scmdbuf.ExecuteStmt()
        ' A duplicate key becomes AppointmentsDuplicateKeyException. Update_Override catches it,
        ' rolls back the transaction and rethrows it.
        If scmdbuf.DupKey Then
            Throw New AppointmentsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        ' Foreign key failures reported by the database are handed to
        ' CheckIntegrityErrorsAppointments.
        If (scmdbuf.ForeignKeyError) Then
            CheckIntegrityErrorsAppointments()
        End If
        ' Logging, the event and EndLevelAppointments run only after the statement succeeds. Event
        ' handlers see the row while the transaction is still uncommitted and could still be
        ' rolled back by a later row.
        Logger.Log("Appointments", "I", rowAppointments)
        OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, StatementType.Insert))
        EndLevelAppointments()

    End Sub

    ''' <summary>
    ''' Checks the row's references and fills its derived columns in a fixed order: client name,
    ''' AppointmentDate, practitioner names and full name, and item description. After that it
    ''' rejects an empty AppointmentGUID or ClientGUID. The lookups use NOLOCK on the shared
    ''' connection.
    ''' </summary>
    Private Sub CheckExtendedTableAppointments_Override()
        Dim CheckExtendedTable1 As IDataReader


        Dim scmdbuf As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [LastName], [FirstName], [PreferredName] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If scmdbuf.IDbCommand.Parameters.Count = 0 Then
            scmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        ' If no Client row matches, the reader is closed and ClientForeignKeyNotFoundException is
        ' thrown. This lookup runs before the empty ClientGUID check at the end, so an empty GUID
        ' with no matching client fails here first.
        scmdbuf.SetParameterGuid(0, rowAppointments("ClientGUID"))
        CheckExtendedTable1 = scmdbuf.FetchData()
        If Not scmdbuf.HasMoreRows Then
            CheckExtendedTable1.Close()

            Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
        End If
        m_LastName = dsDefault.Db.GetString(CheckExtendedTable1, 0, m__LastNameIsNull)
        m_FirstName = dsDefault.Db.GetString(CheckExtendedTable1, 1, m__FirstNameIsNull)
        m_PreferredName = dsDefault.Db.GetString(CheckExtendedTable1, 2, m__PreferredNameIsNull)
        CheckExtendedTable1.Close()


        ' For example, First "Ann", Preferred "Annie" and Last "Lee" give "Ann (Annie) Lee". A
        ' null or empty preferred name gives "Ann Lee". A null first or last name leaves
        ' ClientFirstLastName unchanged.
        If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull AndAlso Not m__PreferredNameIsNull AndAlso Not String.IsNullOrEmpty(m_PreferredName) Then
            rowAppointments.ClientFirstLastName = String.Format("{0} ({1}) {2}", m_FirstName, m_PreferredName, m_LastName)
        ElseIf Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
            rowAppointments.ClientFirstLastName = String.Format("{0} {1}", m_FirstName, m_LastName)
        End If
        ' AppointmentDate is always rebuilt from AppointmentStartTime, which overwrites whatever
        ' the caller stored in it.
        rowAppointments.AppointmentDate = Deklarit.Utils.DateTimeUtil.ResetTime(rowAppointments.AppointmentStartTime)

        Dim PractitionerCheckExtendedTable1 As IDataReader


        ' Users is looked up by UserID equal to PractitionerID, with its columns aliased to the
        ' practitioner names. If no row is found, UsersForeignKeyNotFoundException is thrown after
        ' the reader is closed.
        Dim PDLCScmdbuf As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @PractitionerID ", False)
        If PDLCScmdbuf.IDbCommand.Parameters.Count = 0 Then
            PDLCScmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
        End If

        PDLCScmdbuf.SetParameter(0, rowAppointments("PractitionerID"))
        PractitionerCheckExtendedTable1 = PDLCScmdbuf.FetchData()
        If Not PDLCScmdbuf.HasMoreRows Then
            PractitionerCheckExtendedTable1.Close()

            Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
        End If
        ' No null flags are used here. Nulls are detected afterwards through the row's
        ' IsPractitioner...Null checks.
        rowAppointments("PractitionerFirstName") = dsDefault.Db.GetString(PractitionerCheckExtendedTable1, 0)
        rowAppointments("PractitionerLastName") = dsDefault.Db.GetString(PractitionerCheckExtendedTable1, 1)
        rowAppointments("PractitionerTitleGUID") = dsDefault.Db.GetGuid(PractitionerCheckExtendedTable1, 2)
        PractitionerCheckExtendedTable1.Close()


        ' PractitionerFullName is set only when both names are present, for example "Ann Lee".
        ' Otherwise its previous value is left as is.
        If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
            rowAppointments.PractitionerFullName = String.Format("{0} {1}", rowAppointments.PractitionerFirstName, rowAppointments.PractitionerLastName)
        End If

        ' A null AppointmentItemGUID skips the Items lookup and gives an empty ItemDescription.
        If Not rowAppointments.IsAppointmentItemGUIDNull Then

            Dim ItemDescriptionCheckExtendedTable1 As IDataReader


            Dim IDESCscmdbuf As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [ItemDescription] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @AppointmentItemGUID ", False)
            If IDESCscmdbuf.IDbCommand.Parameters.Count = 0 Then
                IDESCscmdbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
            End If

            IDESCscmdbuf.SetParameter(0, rowAppointments("AppointmentItemGUID"))
            ItemDescriptionCheckExtendedTable1 = IDESCscmdbuf.FetchData()
            ' When no Items row matches, a Guid.Empty item GUID is accepted with an empty
            ' description. Any other GUID throws ItemsForeignKeyNotFoundException.
            If Not IDESCscmdbuf.HasMoreRows Then
                If Not rowAppointments.AppointmentItemGUID.Equals(Guid.Empty) Then
                    ItemDescriptionCheckExtendedTable1.Close()

                    Throw New ItemsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
                Else
                    rowAppointments("ItemDescription") = ""
                End If
            Else
                rowAppointments("ItemDescription") = dsDefault.Db.GetStringNE(ItemDescriptionCheckExtendedTable1, 0)
            End If
            ' The reader is closed on both paths through the lookup that do not throw.
            ItemDescriptionCheckExtendedTable1.Close()

        Else
            rowAppointments("ItemDescription") = ""
        End If

        'Mandatory Check for AppointmentGUID  
        If Guid.Empty.Equals(rowAppointments.AppointmentGUID) Then
            ' These checks run only after all three lookups have passed, so an earlier lookup
            ' failure is reported in preference to an empty GUID.
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Appointment GUID"))
        End If

        'Mandatory Check for ClientGUID  
        If Guid.Empty.Equals(rowAppointments.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If

    End Sub

End Class
End Namespace
