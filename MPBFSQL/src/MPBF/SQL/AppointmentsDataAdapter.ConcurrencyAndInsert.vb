' Guards and performs the insertion of one Appointments row held in rowAppointments.
' InsertAppointments first calls CheckOptimisticConcurrencyAppointments. Outside insert mode, that
' method re-reads the stored row under an update lock and compares each column from
' AppointmentCreated onward with the m__...Original fields, throwing a locked or changed exception
' on conflict. InsertAppointments then runs CheckExtendedTableAppointments and
' AfterConfirmAppointments, binds all 29 columns of rowAppointments to a parameterized INSERT and
' executes it. A duplicate key raises AppointmentsDuplicateKeyException, a foreign-key failure
' goes to CheckIntegrityErrorsAppointments, and otherwise the row is logged, the updated event
' fires and EndLevelAppointments runs.
Imports MPLicense.Lorlevik.MPBusinessFramework

Namespace MPBF.SQL

  Partial Public Class AppointmentsDataAdapter
    Implements System.Data.IDataAdapter, IAppointmentsDataAdapter

    ''' <summary>
    ''' Raises AppointmentsDataLockedException when the command reports the row as locked, and
    ''' AppointmentsDataChangedException when the row is missing or any compared column differs from
    ''' its original value. When everything matches it closes the reader and returns normally.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyAppointments()
      ' In insert mode there is no stored row to compare against, so the whole check is skipped.
      ' InsertAppointments relies on this, since it calls this method first.
      If Not Gx_mode = StatementType.Insert Then
        Dim rdr As System.Data.IDataReader

        Dim sql As Deklarit.Data.ReadWriteCommand
        ' WITH (UPDLOCK) takes an update lock that SQL Server holds until the enclosing
        ' transaction ends, so other writers cannot change the row between this comparison and the
        ' write that follows. Reader positions follow this select list: index 2 is
        ' AppointmentCreated and index 28 is AppointmentItemGUID. Adding or reordering a column
        ' shifts every index used below.
        sql = connDefault.GetCommand("SELECT [AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent], [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationLetterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [AppointmentTypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], [AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID], [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreatedBy] AS AppointmentCreatedBy, [PractitionerID] AS PractitionerID, [LabelID] AS LabelID, [AppointmentItemGUID] AS AppointmentItemGUID FROM [Appointments] WITH (UPDLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it is reused with just the new value set below.
        If sql.IDbCommand.Parameters.Count = 0 Then
          sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
        End If
        ' The key comes from the current row, not from an original-value field, so the select
        ' looks the row up by its present AppointmentGUID.
        sql.SetParameterGuid(0, rowAppointments("AppointmentGUID"))
        rdr = sql.FetchData()
        ' The reader is closed before throwing so the locked path does not leave it open.
        If sql.Locked Then
          rdr.Close()
          Throw New AppointmentsDataLockedException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Appointments")))
        Else
          ' _Condition accumulates mismatches across the chained If statements below. Once it is
          ' True, each later OrElse short-circuits, so no further columns are read from the
          ' reader.
          _Condition = False
          ' HasMoreRows is tested first. When the select found no row, OrElse stops there, no
          ' column is read, and the missing row is reported as a change. AppointmentDate (index 0)
          ' and AppointmentGUID (index 1) are not compared anywhere in this chain.
          If Not sql.HasMoreRows OrElse Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__AppointmentCreatedOriginal, dsDefault.Db.GetDateTime(rdr, 2)) OrElse (Not m__ReminderSentOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 3))) OrElse (Not m__ClientHasArrivedOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 4))) OrElse (Not m__AppointmentConfirmationLetterOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 5))) OrElse (Not m__AppointmentConfirmationLetterSentOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 6))) Then
            _Condition = True
          End If
          If _Condition OrElse Not m__AllDayOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 7)) OrElse (Not m__TypeIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 8))) OrElse (Not m__StatusIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 9))) OrElse (Not m__AppointmentCancelledOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 10))) Then
            _Condition = True
          End If
          If _Condition OrElse Not m__AppointmentTypeIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 11)) OrElse (Not m__AppointmentInvoicedOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 12))) OrElse (Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__AppointmentLastUpdatedOriginal, dsDefault.Db.GetDateTimeNE(rdr, 13))) OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AppointmentNotesOriginal, dsDefault.Db.GetString(rdr, 14))) OrElse (Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__AppointmentStartTimeOriginal, dsDefault.Db.GetDateTime(rdr, 15))) Then
            _Condition = True
          End If
          ' The confirmation-letter date is compared with ObjectDateEquals, while the other date
          ' and time columns use ObjectDateTimeEquals.
          If _Condition OrElse Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__AppointmentEndTimeOriginal, dsDefault.Db.GetDateTime(rdr, 16)) OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__RecurrenceInfoOriginal, dsDefault.Db.GetString(rdr, 17))) OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__ReminderInfoOriginal, dsDefault.Db.GetString(rdr, 18))) OrElse (Not Deklarit.Utils.DateTimeUtil.ObjectDateEquals(m__AppointmentConfirmationLetterDateOriginal, dsDefault.Db.GetDateTimeNE(rdr, 19))) OrElse (Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__OutlookEntryIDOriginal, dsDefault.Db.GetStringNE(rdr, 20))) Then
            _Condition = True
          End If
          If _Condition OrElse Not m__AppointmentReferralGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(rdr, 21)) OrElse (Not m__AppointmentGLGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(rdr, 22))) OrElse (Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(rdr, 23))) OrElse (Not m__CancellationReasonGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(rdr, 24))) OrElse (Not m__AppointmentCreatedByOriginal.Equals(dsDefault.Db.GetInt32(rdr, 25))) Then
            _Condition = True
          End If
          ' This is the last link of the chain. For example, if only LabelID differs, the first
          ' five If statements leave _Condition False. The comparison at index 27 then fails here,
          ' and the changed exception is thrown after the reader is closed.
          If _Condition OrElse Not m__PractitionerIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 26)) OrElse (Not m__LabelIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 27))) OrElse (Not m__AppointmentItemGUIDOriginal.Equals(dsDefault.Db.GetGuid(rdr, 28))) Then
            rdr.Close()
            Throw New AppointmentsDataChangedException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Appointments")))
          Else
            ' All compared columns matched. The reader is closed, but the update lock taken by the
            ' select stays with the transaction.
            rdr.Close()
            ' end of optimistic concurrency
          End If
        End If
      End If
    End Sub

    ''' <summary>
    ''' Order matters: the concurrency check, CheckExtendedTableAppointments and
    ''' AfterConfirmAppointments all run before any SQL is built. An exception from any of them
    ''' prevents the INSERT from being executed.
    ''' </summary>
    Private Sub InsertAppointments()
      CheckOptimisticConcurrencyAppointments()
      CheckExtendedTableAppointments()
      AfterConfirmAppointments()

      Dim sql As Deklarit.Data.ReadWriteCommand
      ' The 29 column names, the 29 placeholders and the 29 parameters added below are in the same
      ' order. The SetParameter calls bind by position, so all three lists must be changed
      ' together.
      sql = connDefault.GetCommand("INSERT INTO [Appointments] ([AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent], [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationLetterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [AppointmentTypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], [AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID], [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreatedBy], [PractitionerID], [LabelID], [AppointmentItemGUID]) VALUES (@AppointmentDate, @AppointmentGUID, @AppointmentCreated, @ReminderSent, @ClientHasArrived, @AppointmentConfirmationLetter, @AppointmentConfirmationLetterSent, @AllDay, @TypeID, @StatusID, @AppointmentCancelled, @AppointmentTypeID, @AppointmentInvoiced, @AppointmentLastUpdated, @AppointmentNotes, @AppointmentStartTime, @AppointmentEndTime, @RecurrenceInfo, @ReminderInfo, @AppointmentConfirmationLetterDate, @OutlookEntryID, @AppointmentReferralGUID, @AppointmentGLGUID, @ClientGUID, @CancellationReasonGUID, @AppointmentCreatedBy, @PractitionerID, @LabelID, @AppointmentItemGUID)", False)
      ' The same reuse rule as in the concurrency check applies: parameters and their DbTypes are
      ' declared only when the command has none yet.
      If sql.IDbCommand.Parameters.Count = 0 Then
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentDate", System.Data.DbType.Date))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreated", System.Data.DbType.DateTime))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderSent", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHasArrived", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetter", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterSent", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AllDay", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TypeID", System.Data.DbType.Int32))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StatusID", System.Data.DbType.Int32))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCancelled", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentTypeID", System.Data.DbType.Int32))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentInvoiced", System.Data.DbType.Boolean))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentLastUpdated", System.Data.DbType.DateTime))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentNotes", System.Data.DbType.AnsiString))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentStartTime", System.Data.DbType.DateTime))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentEndTime", System.Data.DbType.DateTime))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RecurrenceInfo", System.Data.DbType.AnsiString))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderInfo", System.Data.DbType.AnsiString))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterDate", System.Data.DbType.Date))
        ' OutlookEntryID is the only parameter declared with a size, 256.
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OutlookEntryID", System.Data.DbType.AnsiString, 256))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentReferralGUID", System.Data.DbType.Guid))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGLGUID", System.Data.DbType.Guid))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", System.Data.DbType.Guid))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", System.Data.DbType.Int32))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", System.Data.DbType.Int32))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", System.Data.DbType.Int32))
        sql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", System.Data.DbType.Guid))
      End If
      ' Two more bits are ORed into the command's error mask, keeping whatever bits were already
      ' set on it.
      sql.ErrorMask = sql.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
      sql.ErrorMask = sql.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)
      ' Each value is bound by its position in the INSERT list: index 0 is AppointmentDate, index
      ' 20 is OutlookEntryID and index 28 is AppointmentItemGUID. Date, date-time, Guid and string
      ' columns go through typed setters, and the rest use plain SetParameter.
      sql.SetParameterDateObject(0, rowAppointments("AppointmentDate"))
      sql.SetParameterGuid(1, rowAppointments("AppointmentGUID"))
      sql.SetParameterDateTimeObject(2, rowAppointments("AppointmentCreated"))
      sql.SetParameter(3, rowAppointments("ReminderSent"))
      sql.SetParameter(4, rowAppointments("ClientHasArrived"))
      sql.SetParameter(5, rowAppointments("AppointmentConfirmationLetter"))
      sql.SetParameter(6, rowAppointments("AppointmentConfirmationLetterSent"))
      sql.SetParameter(7, rowAppointments("AllDay"))
      sql.SetParameter(8, rowAppointments("TypeID"))
      sql.SetParameter(9, rowAppointments("StatusID"))
      sql.SetParameter(10, rowAppointments("AppointmentCancelled"))
      sql.SetParameter(11, rowAppointments("AppointmentTypeID"))
      sql.SetParameter(12, rowAppointments("AppointmentInvoiced"))
      sql.SetParameterDateTimeObject(13, rowAppointments("AppointmentLastUpdated"))
      sql.SetParameter(14, rowAppointments("AppointmentNotes"))
      sql.SetParameterDateTimeObject(15, rowAppointments("AppointmentStartTime"))
      sql.SetParameterDateTimeObject(16, rowAppointments("AppointmentEndTime"))
      sql.SetParameter(17, rowAppointments("RecurrenceInfo"))
      sql.SetParameter(18, rowAppointments("ReminderInfo"))
      sql.SetParameterDate(19, rowAppointments("AppointmentConfirmationLetterDate"))
      sql.SetParameterString(20, rowAppointments("OutlookEntryID"))
      sql.SetParameterGuid(21, rowAppointments("AppointmentReferralGUID"))
      sql.SetParameterGuid(22, rowAppointments("AppointmentGLGUID"))
      sql.SetParameterGuid(23, rowAppointments("ClientGUID"))
      sql.SetParameterGuid(24, rowAppointments("CancellationReasonGUID"))
      sql.SetParameter(25, rowAppointments("AppointmentCreatedBy"))
      sql.SetParameter(26, rowAppointments("PractitionerID"))
      sql.SetParameter(27, rowAppointments("LabelID"))
      sql.SetParameter(28, rowAppointments("AppointmentItemGUID"))
      ' After execution, the command's DupKey and ForeignKeyError flags are inspected to decide
      ' how the insert ends.
      sql.ExecuteStmt()
      ' A duplicate key ends the insert with AppointmentsDuplicateKeyException, so the logging,
      ' the event and EndLevelAppointments below are skipped.
      If sql.DupKey Then
        Throw New AppointmentsDuplicateKeyException(resourceManager.GetString("noupdate"))
      ElseIf sql.ForeignKeyError Then
        CheckIntegrityErrorsAppointments()
      End If
      ' Logging, the Insert event and EndLevelAppointments run in this order, and only when no
      ' exception was thrown earlier. Handlers of OnAppointmentsUpdated receive the same
      ' rowAppointments whose values were bound to the INSERT.
      Logger.Log("Appointments", "I", rowAppointments)
      OnAppointmentsUpdated(New AppointmentsEventArgs(rowAppointments, System.Data.StatementType.Insert))
      EndLevelAppointments()
    End Sub
  End Class
End Namespace
