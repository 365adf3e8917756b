' Writes one appointment row to the Appointments table, deletes it after resolving its display
' names and dependent records, and reads appointments by key or by cancellation reason with
' optional paging. All of these methods work on the shared current row, rowAppointments, and read
' their parameter values from it. An update runs its check steps, then the UPDATE, then logs it,
' raises OnAppointmentsUpdated and clears IsModified through EndLevelAppointments. A delete sets
' Gx_mode to Delete, fills the row's name fields, runs the DELETE, and turns a foreign-key failure
' into a table-specific exception. Each scan builds its SQL in scmdbuf, keeps the reader in
' AppointmentsSelect10 and passes loading on to ScanLoadAppointments and LoadDataAppointments.
Option Strict Off
Option Explicit On 

Imports System.Drawing
Imports System
Imports System.Data
Imports System.Resources

Imports vellaLix.MPLicense
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Security
Imports Deklarit.Report
Imports Deklarit.EventLog
Namespace MPBF.SQL
Partial Public Class AppointmentsDataAdapter
    Implements MPBF.IAppointmentsDataAdapter1, IDataAdapter, IAppointmentsDataAdapter

#Region "Vars"


#End Region ' "Vars"

    ''' <summary>
    ''' Saves the current row's values to its existing database record, matched by AppointmentGUID.
    ''' </summary>
    Private Sub UpdateAppointments()

        ' These four steps run in this order before any SQL is sent, so an exception from any of
        ' them leaves the database record untouched.
        Me.CheckOptimisticConcurrencyAppointments()

        Me.CheckExtendedTableAppointments()

        Me.AfterConfirmAppointments()

        Me.BeforeUpdateAppointments()

        ' Update record
        Dim cmdU As Deklarit.Data.ReadWriteCommand
        ' Only AppointmentGUID appears in the WHERE clause, so the key is never changed here,
        ' while every other listed column is overwritten from the row, including unchanged ones.
        cmdU = connDefault.GetCommand("UPDATE [Appointments] SET [AppointmentDate]=@AppointmentDate, [AppointmentCreated]=@AppointmentCreated, [ReminderSent]=@ReminderSent, [ClientHasArrived]=@ClientHasArrived, [AppointmentConfirmationLetter]=@AppointmentConfirmationLetter, [AppointmentConfirmationLetterSent]=@AppointmentConfirmationLetterSent, [AllDay]=@AllDay, [TypeID]=@TypeID, [StatusID]=@StatusID, [AppointmentCancelled]=@AppointmentCancelled, [AppointmentTypeID]=@AppointmentTypeID, [AppointmentInvoiced]=@AppointmentInvoiced, [AppointmentLastUpdated]=@AppointmentLastUpdated, [AppointmentNotes]=@AppointmentNotes, [AppointmentStartTime]=@AppointmentStartTime, [AppointmentEndTime]=@AppointmentEndTime, [RecurrenceInfo]=@RecurrenceInfo, [ReminderInfo]=@ReminderInfo, [AppointmentConfirmationLetterDate]=@AppointmentConfirmationLetterDate, [OutlookEntryID]=@OutlookEntryID, [AppointmentReferralGUID]=@AppointmentReferralGUID, [AppointmentGLGUID]=@AppointmentGLGUID, [ClientGUID]=@ClientGUID, [CancellationReasonGUID]=@CancellationReasonGUID, [AppointmentCreatedBy]=@AppointmentCreatedBy, [PractitionerID]=@PractitionerID, [LabelID]=@LabelID, [AppointmentItemGUID]=@AppointmentItemGUID  WHERE [AppointmentGUID] = @AppointmentGUID", False)
        ' Parameters are added only when the command has none yet, so a command that already
        ' carries them does not get a second set. They are filled by position below, so this Add
        ' order must match the indexes: 0 is @AppointmentDate and 28 is @AppointmentGUID, the
        ' WHERE key.
        If cmdU.IDbCommand.Parameters.Count = 0 Then
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentDate", DbType.Date))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreated", DbType.DateTime))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderSent", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHasArrived", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetter", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterSent", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AllDay", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TypeID", DbType.Int32))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StatusID", DbType.Int32))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCancelled", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentTypeID", DbType.Int32))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentInvoiced", DbType.Boolean))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentLastUpdated", DbType.DateTime))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentNotes", DbType.AnsiString))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentStartTime", DbType.DateTime))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentEndTime", DbType.DateTime))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RecurrenceInfo", DbType.AnsiString))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReminderInfo", DbType.AnsiString))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentConfirmationLetterDate", DbType.Date))
            ' OutlookEntryID is the only parameter given an explicit size, 256.
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OutlookEntryID", DbType.AnsiString, 256))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentReferralGUID", DbType.Guid))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGLGUID", DbType.Guid))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", DbType.Int32))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", DbType.Int32))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
            cmdU.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If
        ' ORing in the foreign-key flag keeps any flags already in the mask and lets
        ' ForeignKeyError be read after execution.
        cmdU.ErrorMask = cmdU.ErrorMask Or ErrorMask.ForeignKey

        ' Each value is set at the index of its matching Add above; dates and times go through the
        ' date setters, and most GUID columns go through SetParameterGuid.
        cmdU.SetParameterDateObject(0, Me.rowAppointments("AppointmentDate"))
        cmdU.SetParameterDateTimeObject(1, Me.rowAppointments("AppointmentCreated"))
        cmdU.SetParameter(2, Me.rowAppointments("ReminderSent"))
        cmdU.SetParameter(3, Me.rowAppointments("ClientHasArrived"))
        cmdU.SetParameter(4, Me.rowAppointments("AppointmentConfirmationLetter"))
        cmdU.SetParameter(5, Me.rowAppointments("AppointmentConfirmationLetterSent"))
        cmdU.SetParameter(6, Me.rowAppointments("AllDay"))
        cmdU.SetParameter(7, Me.rowAppointments("TypeID"))
        cmdU.SetParameter(8, Me.rowAppointments("StatusID"))
        cmdU.SetParameter(9, Me.rowAppointments("AppointmentCancelled"))
        cmdU.SetParameter(10, Me.rowAppointments("AppointmentTypeID"))
        cmdU.SetParameter(11, Me.rowAppointments("AppointmentInvoiced"))
        cmdU.SetParameterDateTimeObject(12, Me.rowAppointments("AppointmentLastUpdated"))
        cmdU.SetParameter(13, Me.rowAppointments("AppointmentNotes"))
        cmdU.SetParameterDateTimeObject(14, Me.rowAppointments("AppointmentStartTime"))
        cmdU.SetParameterDateTimeObject(15, Me.rowAppointments("AppointmentEndTime"))
        cmdU.SetParameter(16, Me.rowAppointments("RecurrenceInfo"))
        cmdU.SetParameter(17, Me.rowAppointments("ReminderInfo"))
        cmdU.SetParameterDate(18, Me.rowAppointments("AppointmentConfirmationLetterDate"))
        cmdU.SetParameterString(19, Me.rowAppointments("OutlookEntryID"))
        cmdU.SetParameterGuid(20, Me.rowAppointments("AppointmentReferralGUID"))
        cmdU.SetParameterGuid(21, Me.rowAppointments("AppointmentGLGUID"))
        cmdU.SetParameterGuid(22, Me.rowAppointments("ClientGUID"))
        cmdU.SetParameterGuid(23, Me.rowAppointments("CancellationReasonGUID"))
        cmdU.SetParameter(24, Me.rowAppointments("AppointmentCreatedBy"))
        cmdU.SetParameter(25, Me.rowAppointments("PractitionerID"))
        cmdU.SetParameter(26, Me.rowAppointments("LabelID"))
        cmdU.SetParameter(27, Me.rowAppointments("AppointmentItemGUID"))
        cmdU.SetParameterGuid(28, Me.rowAppointments("AppointmentGUID"))

        cmdU.ExecuteStmt()

        ' CheckIntegrityErrorsAppointments is called only when the statement reported a
        ' foreign-key error; otherwise the update goes straight on to logging.
        If cmdU.ForeignKeyError Then
            Me.CheckIntegrityErrorsAppointments()
        End If
        ' The log entry and the event both come after the statement has run, so they see the
        ' values that were just written.
        Logger.Log("Appointments", "U", Me.rowAppointments)
        Me.OnAppointmentsUpdated(New AppointmentsEventArgs(Me.rowAppointments, StatementType.Update))
        ' The row is marked unmodified only after a successful write; an exception earlier leaves
        ' IsModified as it was.
        Me.EndLevelAppointments()
    End Sub

    ''' <summary>
    ''' Removes the current appointment from the database and then marks its DataRow deleted.
    ''' </summary>
    Private Sub Delete()
        ' Gx_mode is set first so that the steps called below run in delete mode.
        Me.Gx_mode = StatementType.Delete
        ' Fills the client, practitioner and item display fields before the row is logged and
        ' passed to listeners, so both see those values.
        Me.OnDeleteControlsAppointments()
        Me.AfterConfirmAppointments()

        Dim cmdD As Deklarit.Data.ReadWriteCommand
        ' Deletes by key alone; dependent rows in other tables are dealt with only through the
        ' foreign-key check below.
        cmdD = connDefault.GetCommand("DELETE FROM [Appointments]  WHERE [AppointmentGUID] = @AppointmentGUID", False)
        If cmdD.IDbCommand.Parameters.Count = 0 Then
            cmdD.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If
        cmdD.ErrorMask = cmdD.ErrorMask Or ErrorMask.ForeignKey

        cmdD.SetParameterGuid(0, Me.rowAppointments("AppointmentGUID"))

        cmdD.ExecuteStmt()

        ' If the foreign-key error is not explained by any of the three tables checked there, no
        ' exception is thrown and the delete carries on to logging.
        If cmdD.ForeignKeyError Then
            Me.CheckDeleteErrorsAppointments()
        End If
        Logger.Log("Appointments", "D", Me.rowAppointments)
        Me.OnAppointmentsUpdated(New AppointmentsEventArgs(Me.rowAppointments, StatementType.Delete))
        ' Marking the DataRow deleted comes after logging and the event, because ADO.NET throws
        ' when the current values of a deleted row are read.
        Me.rowAppointments.Delete()
        ' Gx_mode is kept in sMode6 around EndLevelAppointments and restored afterwards, so the
        ' mode after this method is the one it held before the call.
        Me.sMode6 = Me.Gx_mode
        Me.Gx_mode = StatementType.Delete
        Me.EndLevelAppointments()
        Me.Gx_mode = sMode6


    End Sub

    ''' <summary>
    ''' Runs up to three lookups keyed on the current row and builds its display fields from the
    ''' results.
    ''' </summary>
    Private Sub OnDeleteControlsAppointments()

        Dim datareader8 As IDataReader
        Dim cmd8 As ReadWriteCommand
        cmd8 = connDefault.GetCommand("SELECT [LastName], [FirstName], [PreferredName] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cmd8.IDbCommand.Parameters.Count = 0 Then
            cmd8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If


        cmd8.SetParameterGuid(0, Me.rowAppointments("ClientGUID"))

        datareader8 = cmd8.FetchData()

        ' When no client row is found, the m_ name fields and their null flags keep whatever
        ' values they already held.
        If cmd8.HasMoreRows Then
            ' Trailing spaces are trimmed from each name before it is joined.
            Me.m_LastName = (dsDefault.Db.GetString(datareader8, 0, Me.m__LastNameIsNull)).TrimEnd(" "c)
            Me.m_FirstName = (dsDefault.Db.GetString(datareader8, 1, Me.m__FirstNameIsNull)).TrimEnd(" "c)
            Me.m_PreferredName = (dsDefault.Db.GetString(datareader8, 2, Me.m__PreferredNameIsNull)).TrimEnd(" "c)
        End If
        datareader8.Close()

        ' A non-empty preferred name is shown in brackets, e.g. Anna, Annie and Smith give "Anna
        ' (Annie) Smith". With an empty or null preferred name the result is "Anna Smith". If the
        ' first or last name is null, ClientFirstLastName is left unchanged.
        If (Me.m__FirstNameIsNull = False) AndAlso (Me.m__LastNameIsNull = False) AndAlso (Me.m__PreferredNameIsNull = False) AndAlso Not String.IsNullOrEmpty(Me.m_PreferredName) Then
            Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & " (" & Me.m_PreferredName & ") " & Me.m_LastName
        ElseIf (Me.m__FirstNameIsNull = False) AndAlso (Me.m__LastNameIsNull = False) Then
            Me.rowAppointments.ClientFirstLastName = Me.m_FirstName & " " & Me.m_LastName
        End If

        Dim datareader2 As IDataReader
        Dim cmd2 As ReadWriteCommand
        ' The aliases only rename the Users columns; the row is written through the fixed ordinals
        ' 0 to 2 below.
        cmd2 = connDefault.GetCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @PractitionerID ", False)
        If cmd2.IDbCommand.Parameters.Count = 0 Then
            cmd2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
        End If


        cmd2.SetParameter(0, Me.rowAppointments("PractitionerID"))

        datareader2 = cmd2.FetchData()

        ' With no matching user, the practitioner fields keep their earlier values.
        If cmd2.HasMoreRows Then
            Me.rowAppointments("PractitionerFirstName") = dsDefault.Db.GetString(datareader2, 0)
            Me.rowAppointments("PractitionerLastName") = dsDefault.Db.GetString(datareader2, 1)
            Me.rowAppointments("PractitionerTitleGUID") = dsDefault.Db.GetGuid(datareader2, 2)
        End If
        datareader2.Close()

        ' The full name is set only when both parts are present, e.g. "John" and "Doe" give "John
        ' Doe".
        If (Me.rowAppointments.IsPractitionerFirstNameNull = False) AndAlso (Me.rowAppointments.IsPractitionerLastNameNull = False) Then
            Me.rowAppointments.PractitionerFullName = Me.rowAppointments.PractitionerFirstName & " " & Me.rowAppointments.PractitionerLastName
        End If
        ' An item description is looked up only when the appointment has an item. With no item it
        ' is set to an empty string, and when the item row is missing it is left unchanged.
        If Me.rowAppointments.IsAppointmentItemGUIDNull = False Then

            Dim datareader4 As IDataReader
            Dim cmd4 As ReadWriteCommand
            cmd4 = connDefault.GetCommand("SELECT [ItemDescription] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @AppointmentItemGUID ", False)
            If cmd4.IDbCommand.Parameters.Count = 0 Then
                cmd4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
            End If


            cmd4.SetParameter(0, Me.rowAppointments("AppointmentItemGUID"))

            datareader4 = cmd4.FetchData()

            If cmd4.HasMoreRows Then
                Me.rowAppointments("ItemDescription") = dsDefault.Db.GetStringNE(datareader4, 0)
            End If
            datareader4.Close()

        Else
            Me.rowAppointments("ItemDescription") = ""
        End If

    End Sub

    ''' <summary>
    ''' Called after a delete hits a foreign-key error. It checks InvoicesItems, Consultation and
    ''' ClientFoodAnalysis in that order and throws for the first table that still refers to the
    ''' appointment. TOP 1 is used because only whether a row exists matters.
    ''' </summary>
    Private Sub CheckDeleteErrorsAppointments()

        Dim datareader12 As IDataReader

        Dim cmd12 As ReadWriteCommand
        cmd12 = connDefault.GetCommand("SELECT TOP 1 [InvoiceItemGUID] FROM [InvoicesItems] WITH (NOLOCK) WHERE [InvoiceItemAppointmentGUID] = @AppointmentGUID ", False)
        If cmd12.IDbCommand.Parameters.Count = 0 Then
            cmd12.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If


        cmd12.SetParameterGuid(0, Me.rowAppointments("AppointmentGUID"))

        datareader12 = cmd12.FetchData()

        If cmd12.HasMoreRows Then
            ' The reader is closed before throwing so the open result set is not left behind.
            datareader12.Close()
            ' The message comes from the "del" resource string formatted with the table name, and
            ' the exception type tells callers which table blocked the delete.
            Throw New InvoicesItemsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Invoices Items"))
        End If

        datareader12.Close()

        Dim datareader3 As IDataReader

        Dim cmd3 As ReadWriteCommand
        cmd3 = connDefault.GetCommand("SELECT TOP 1 [ConsultationGUID] FROM [Consultation] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)
        If cmd3.IDbCommand.Parameters.Count = 0 Then
            cmd3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If


        cmd3.SetParameterGuid(0, Me.rowAppointments("AppointmentGUID"))

        datareader3 = cmd3.FetchData()

        If cmd3.HasMoreRows Then
            datareader3.Close()
            Throw New ConsultationInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Consultation"))
        End If

        datareader3.Close()

        Dim datareader5 As IDataReader

        Dim cmd5 As ReadWriteCommand
        cmd5 = connDefault.GetCommand("SELECT TOP 1 [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)
        If cmd5.IDbCommand.Parameters.Count = 0 Then
            cmd5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If


        cmd5.SetParameterGuid(0, Me.rowAppointments("AppointmentGUID"))

        datareader5 = cmd5.FetchData()

        If cmd5.HasMoreRows Then
            datareader5.Close()
            Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientFoodAnalysis"))
        End If

        datareader5.Close()

    End Sub

    ''' <summary>
    ''' Clears the modified flag that marks the end of a save or delete.
    ''' </summary>
    Private Sub EndLevelAppointments()
        Me.IsModified = 0
    End Sub

    ''' <summary>
    ''' Loads the appointment whose key is in rowAppointments, so the row must hold AppointmentGUID
    ''' before this is called.
    ''' </summary>
    Private Sub ScanByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.m_WhereString = " WHERE TM1.[AppointmentGUID] = @AppointmentGUID"
        ' A negative maxRows means no limit. A startRow of 0 uses TOP; any other start uses
        ' ROW_NUMBER paging. For example, startRow 20 and maxRows 10 give DK_PAGENUM BETWEEN 21
        ' AND 30, and maxRows 0 returns no rows in either paged form.
        If Not (maxRows < 0) Then
            If startRow = 0 Then
                ' The INNER JOINs drop any appointment without a matching client or practitioner,
                ' while the LEFT JOIN keeps appointments that have no item. m_SelectString6
                ' supplies the column list.
                Me.scmdbuf = String.Format("SELECT TOP {0}  {1}  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]){2} ORDER BY TM1.[AppointmentGUID]", maxRows, Me.m_SelectString6, Me.m_WhereString)
            Else
                Me.scmdbuf = String.Format(" SELECT * FROM ( SELECT  {0}, ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) {1} ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN {2} AND {3}", Me.m_SelectString6, Me.m_WhereString, (startRow + 1), (startRow + maxRows))
            End If
        Else
            Me.scmdbuf = String.Format("SELECT {0} FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]){1} ORDER BY TM1.[AppointmentGUID] ", Me.m_SelectString6, Me.m_WhereString)
        End If
        ' The row numbers are formatted into the SQL text, and only the key goes in as a
        ' parameter.
        Me.cmAppointmentsSelect10 = connDefault.GetCommand(Me.scmdbuf, False)
        If Me.cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            Me.cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If


        Me.cmAppointmentsSelect10.SetParameterGuid(0, Me.rowAppointments("AppointmentGUID"))

        ' The open reader is kept in a field because ScanLoadAppointments and LoadDataAppointments
        ' read from it after this method sets it.
        Me.AppointmentsSelect10 = Me.cmAppointmentsSelect10.FetchData()

        ' The found-record count is cleared before loading so results from an earlier scan are not
        ' counted.
        Me.RcdFound6 = 0

        Me.ScanLoadAppointments()
        Me.LoadDataAppointments(maxRows)
    End Sub

    ''' <summary>
    ''' Built like the scan by key, but filtered on CancellationReasonGUID, which can match many
    ''' appointments, so the startRow and maxRows paging decides which slice is read.
    ''' </summary>
    Private Sub ScanByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.m_WhereString = " WHERE TM1.[CancellationReasonGUID] = @CancellationReasonGUID"
        If Not (maxRows < 0) Then
            If startRow = 0 Then
                Me.scmdbuf = String.Format("SELECT TOP {0}  {1}  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]){2} ORDER BY TM1.[AppointmentGUID]", maxRows, Me.m_SelectString6, Me.m_WhereString)
            Else
                Me.scmdbuf = String.Format(" SELECT * FROM ( SELECT  {0}, ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) {1} ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN {2} AND {3}", Me.m_SelectString6, Me.m_WhereString, (startRow + 1), (startRow + maxRows))
            End If
        Else
            Me.scmdbuf = String.Format("SELECT {0} FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]){1} ORDER BY TM1.[AppointmentGUID] ", Me.m_SelectString6, Me.m_WhereString)
        End If
        Me.cmAppointmentsSelect10 = connDefault.GetCommand(Me.scmdbuf, False)
        If Me.cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            Me.cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
        End If


        ' The filter value is taken from rowAppointments, so the row must hold the wanted
        ' cancellation reason before this is called.
        Me.cmAppointmentsSelect10.SetParameterGuid(0, Me.rowAppointments("CancellationReasonGUID"))

        Me.AppointmentsSelect10 = Me.cmAppointmentsSelect10.FetchData()

        Me.RcdFound6 = 0

        ' Loading runs with the same maxRows, so the limit applies both in SQL and when the rows
        ' are loaded.
        Me.ScanLoadAppointments()
        Me.LoadDataAppointments(maxRows)
    End Sub

End Class
End Namespace
