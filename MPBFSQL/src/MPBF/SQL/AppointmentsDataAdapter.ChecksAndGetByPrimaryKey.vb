' Checks an appointment row's references against the Client, Users, Items, Locations and
' CancellationReason tables, fills the row's derived display columns, and loads a stored
' appointment by its GUID. All methods work on the shared rowAppointments row through connDefault
' and dsDefault. CheckExtendedTableAppointments reads the client's name parts into the
' m_FirstName, m_LastName and m_PreferredName fields and their null flags.
' OnLoadActionsAppointments then builds the client display name from those same fields, so they
' must be filled first. GetByPrimaryKey copies the stored columns into the row, runs
' LoadAppointments in Select mode, and reports through RcdFound6 whether a row was found.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Resources
Imports System.Globalization
Imports Deklarit.Data
Imports vellaLix.MPBF
Imports Deklarit
Imports Deklarit.Logging

Namespace MPBF.SQL

  Partial Public Class AppointmentsDataAdapter

    Implements IAppointmentsDataAdapter
    Implements IAppointmentsDataAdapter1

#Region " Methods "


    ''' <summary>
    ''' Rebuilds the derived columns ClientFirstLastName, AppointmentDate and PractitionerFullName.
    ''' It uses the client name fields and null flags left by an earlier client lookup, plus the
    ''' practitioner names already on the row.
    ''' </summary>
    Private Sub OnLoadActionsAppointments()
      ' A preferred name is shown in parentheses only when all three parts are non-null and it is
      ' non-empty. For example, "Ann", "Annie" and "Lee" give "Ann (Annie) Lee". An empty
      ' preferred name falls to the next branch and gives "Ann Lee". If either first or last name
      ' is null, ClientFirstLastName is left as it was.
      If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull AndAlso Not Me.m__PreferredNameIsNull AndAlso Not String.IsNullOrEmpty(m_PreferredName) Then
        rowAppointments.ClientFirstLastName = String.Format("{0} ({1}) {2}", m_FirstName, m_PreferredName, m_LastName)
      ElseIf Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
        rowAppointments.ClientFirstLastName = String.Format("{0} {1}", m_FirstName, m_LastName)
      End If
      ' AppointmentDate is never read on its own here; it is always recomputed from
      ' AppointmentStartTime through ResetTime.
      rowAppointments.AppointmentDate = Deklarit.Utils.DateTimeUtil.ResetTime(rowAppointments.AppointmentStartTime)
      If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
        rowAppointments.PractitionerFullName = rowAppointments.PractitionerFirstName & " " & rowAppointments.PractitionerLastName
      End If
    End Sub

    ''' <summary>
    ''' Looks up the client, the practitioner and, when set, the item for the current row. It throws
    ''' a foreign-key exception for each missing required match and copies display values from the
    ''' matches onto the row. The empty-GUID checks for AppointmentGUID and ClientGUID run only
    ''' after all lookups succeed.
    ''' </summary>
    Private Sub CheckExtendedTableAppointments()

      Dim cmdCheck As ReadWriteCommand
      Dim cmdCheck1 As ReadWriteCommand
      Dim cmdCheck4 As ReadWriteCommand

      Dim rdCheck As System.Data.IDataReader
      Dim rdCheck1 As System.Data.IDataReader
      Dim rdCheck4 As System.Data.IDataReader


      'Using  (Client)
      cmdCheck = Me.connDefault.GetCommand("SELECT [LastName], [FirstName], [PreferredName] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

      ' The parameter is added only when the command comes back without one, so a command returned
      ' again with its parameter in place does not get a duplicate.
      If cmdCheck.IDbCommand.Parameters.Count = 0 Then
        cmdCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
      End If

      cmdCheck.SetParameterGuid(0, rowAppointments("ClientGUID"))

      rdCheck = cmdCheck.FetchData()

      ' The reader is closed before throwing, so a failed lookup does not leave it open. The
      ' message is the "inex" resource text formatted with the table's display name in the
      ' invariant culture.
      If Not cmdCheck.HasMoreRows Then
        rdCheck.Close()

        Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Client")))
      End If

      ' Trailing spaces are trimmed from each name part, so "Lee   " becomes "Lee". The third
      ' argument is the field that the null tests below read.
      Me.m_LastName = dsDefault.Db.GetString(rdCheck, 0, m__LastNameIsNull).TrimEnd(" "c)
      Me.m_FirstName = dsDefault.Db.GetString(rdCheck, 1, m__FirstNameIsNull).TrimEnd(" "c)
      Me.m_PreferredName = dsDefault.Db.GetString(rdCheck, 2, m__PreferredNameIsNull).TrimEnd(" "c)

      rdCheck.Close()

      ' Same composition as in OnLoadActionsAppointments. It runs here so the display name is
      ' current right after validation.
      If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull AndAlso Not Me.m__PreferredNameIsNull AndAlso Not String.IsNullOrEmpty(m_PreferredName) Then
        rowAppointments.ClientFirstLastName = String.Format("{0} ({1}) {2}", m_FirstName, m_PreferredName, m_LastName)
      ElseIf Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
        rowAppointments.ClientFirstLastName = String.Format("{0} {1}", m_FirstName, m_LastName)
      End If
      rowAppointments.AppointmentDate = Deklarit.Utils.DateTimeUtil.ResetTime(rowAppointments.AppointmentStartTime)


      'Using  (Users)
      cmdCheck1 = Me.connDefault.GetCommand("SELECT [UserFirstname] AS PractitionerFirstName, [UserLastName] AS PractitionerLastName, [UserTitleGUID] AS PractitionerTitleGUID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @PractitionerID ", False)

      If cmdCheck1.IDbCommand.Parameters.Count = 0 Then
        cmdCheck1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
      End If

      ' PractitionerID is matched against Users.UserID as an Int32.
      cmdCheck1.SetParameter(0, rowAppointments("PractitionerID"))

      rdCheck1 = cmdCheck1.FetchData()

      If Not cmdCheck1.HasMoreRows Then
        rdCheck1.Close()

        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Users")))
      End If

      ' The practitioner columns are written straight onto the row. The
      ' IsPractitionerFirstNameNull and IsPractitionerLastNameNull tests below therefore see these
      ' values, and "Jo" with "Smith" gives "Jo Smith".
      rowAppointments("PractitionerFirstName") = dsDefault.Db.GetString(rdCheck1, 0)
      rowAppointments("PractitionerLastName") = dsDefault.Db.GetString(rdCheck1, 1)
      rowAppointments("PractitionerTitleGUID") = dsDefault.Db.GetGuid(rdCheck1, 2)

      rdCheck1.Close()

      If Not rowAppointments.IsPractitionerFirstNameNull AndAlso Not rowAppointments.IsPractitionerLastNameNull Then
        rowAppointments.PractitionerFullName = (rowAppointments.PractitionerFirstName & " " & rowAppointments.PractitionerLastName)
      End If

      ' A null AppointmentItemGUID skips the Items lookup entirely.
      If Not rowAppointments.IsAppointmentItemGUIDNull Then
        'Using  (Items)
        cmdCheck4 = Me.connDefault.GetCommand("SELECT [ItemDescription] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @AppointmentItemGUID ", False)

        If cmdCheck4.IDbCommand.Parameters.Count = 0 Then
          cmdCheck4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
        End If

        cmdCheck4.SetParameter(0, rowAppointments("AppointmentItemGUID"))

        rdCheck4 = cmdCheck4.FetchData()

        If Not cmdCheck4.HasMoreRows Then
          If Not rowAppointments.AppointmentItemGUID.Equals(Guid.Empty) Then
            rdCheck4.Close()

            Throw New ItemsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Items")))
          End If
        End If

        rowAppointments("ItemDescription") = dsDefault.Db.GetStringNE(rdCheck4, 0)

        rdCheck4.Close()
      Else
        ' With no item reference, the description is set to an empty string instead of keeping a
        ' value from an earlier item.
        rowAppointments("ItemDescription") = ""
      End If

      ' These checks follow the lookups. An empty ClientGUID with no matching Client row therefore
      ' raises ClientForeignKeyNotFoundException, not EmptyNotAllowedException.
      If (Guid.Empty.Equals(rowAppointments.AppointmentGUID)) Then
        Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Appointment GUID"))
      End If

      If (Guid.Empty.Equals(rowAppointments.ClientGUID)) Then
        Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Client GUID"))
      End If
    End Sub

    ''' <summary>
    ''' Checks that AppointmentCreatedBy exists in Users and that LabelID exists as a LocationID in
    ''' Locations. It also checks that a non-null, non-empty CancellationReasonGUID exists in
    ''' CancellationReason. Each failed match throws its table's foreign-key exception after closing
    ''' the reader.
    ''' </summary>
    Private Sub CheckIntegrityErrorsAppointments()

      Dim cmdCheck As ReadWriteCommand
      Dim cmdCheck2 As ReadWriteCommand
      Dim cmdCheck3 As ReadWriteCommand

      Dim rdCheck As System.Data.IDataReader
      Dim rdCheck2 As System.Data.IDataReader
      Dim rdCheck3 As System.Data.IDataReader

      'Using (Users)
      cmdCheck = Me.connDefault.GetCommand("SELECT [UserID] AS AppointmentCreatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @AppointmentCreatedBy ", False)

      If cmdCheck.IDbCommand.Parameters.Count = 0 Then
        cmdCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", DbType.Int32))
      End If

      cmdCheck.SetParameter(0, rowAppointments("AppointmentCreatedBy"))

      rdCheck = cmdCheck.FetchData()

      If Not cmdCheck.HasMoreRows Then
        rdCheck.Close()

        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Users")))
      End If
      rdCheck.Close()

      'Using (Location)
      cmdCheck3 = Me.connDefault.GetCommand("SELECT [LocationID] AS LabelID FROM [Locations] WITH (NOLOCK) WHERE [LocationID] = @LabelID ", False)

      If cmdCheck3.IDbCommand.Parameters.Count = 0 Then
        cmdCheck3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", DbType.Int32))
      End If
      ' LabelID is validated against the Locations table. The error message uses the "Location"
      ' table resource name.
      cmdCheck3.SetParameter(0, rowAppointments("LabelID"))

      rdCheck3 = cmdCheck3.FetchData()

      If Not cmdCheck3.HasMoreRows Then
        rdCheck3.Close()

        Throw New LocationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Location")))
      End If
      rdCheck3.Close()

      ' A null or empty CancellationReasonGUID means no reason is recorded, so no lookup is made.
      If Not rowAppointments.IsCancellationReasonGUIDNull Then
        If Not Guid.Empty.Equals(rowAppointments.CancellationReasonGUID) Then
          'Using (CancellationReason)
          cmdCheck2 = Me.connDefault.GetCommand("SELECT [CancellationReasonGUID] FROM [CancellationReason] WITH (NOLOCK) WHERE [CancellationReasonGUID] = @CancellationReasonGUID ", False)

          If cmdCheck2.IDbCommand.Parameters.Count = 0 Then
            cmdCheck2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))

          End If
          cmdCheck2.SetParameterGuid(0, rowAppointments("CancellationReasonGUID"))

          rdCheck2 = cmdCheck2.FetchData()

          If Not cmdCheck2.HasMoreRows Then
            If Not rowAppointments.CancellationReasonGUID.Equals(Guid.Empty) Then
              rdCheck2.Close()

              Throw New CancellationReasonForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("CancellationReason")))
            End If
          End If
          rdCheck2.Close()
        End If
      End If
      Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Reads the appointment whose AppointmentGUID equals the row's current AppointmentGUID and
    ''' overwrites the row's stored columns with the result. When no row matches, RcdFound6 is set
    ''' to 0 and the row is left unchanged.
    ''' </summary>
    Private Sub GetByPrimaryKey()

      Dim rdSelect As System.Data.IDataReader
      Dim cmdSelect As ReadWriteCommand

      ' The column order here fixes the reader ordinals used below, from 0 for AppointmentDate to
      ' 28 for AppointmentItemGUID. Reordering or inserting columns requires renumbering every
      ' read.
      cmdSelect = Me.connDefault.GetCommand("SELECT [AppointmentDate], [AppointmentGUID], [AppointmentCreated], [ReminderSent], [ClientHasArrived], [AppointmentConfirmationLetter], [AppointmentConfirmationLetterSent], [AllDay], [TypeID], [StatusID], [AppointmentCancelled], [AppointmentTypeID], [AppointmentInvoiced], [AppointmentLastUpdated], [AppointmentNotes], [AppointmentStartTime], [AppointmentEndTime], [RecurrenceInfo], [ReminderInfo], [AppointmentConfirmationLetterDate], [OutlookEntryID], [AppointmentReferralGUID], [AppointmentGLGUID], [ClientGUID], [CancellationReasonGUID], [AppointmentCreatedBy] AS AppointmentCreatedBy, [PractitionerID] AS PractitionerID, [LabelID] AS LabelID, [AppointmentItemGUID] AS AppointmentItemGUID FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)

      If cmdSelect.IDbCommand.Parameters.Count = 0 Then
        cmdSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
      End If

      cmdSelect.SetParameterGuid(0, rowAppointments("AppointmentGUID"))

      rdSelect = cmdSelect.FetchData()

      If cmdSelect.HasMoreRows Then
        ' RcdFound6 is 1 when the key matched and 0 otherwise. Callers read it to tell a loaded
        ' appointment from a missing one.
        RcdFound6 = 1

        rowAppointments("AppointmentDate") = dsDefault.Db.GetDateTime(rdSelect, 0)
        rowAppointments("AppointmentGUID") = dsDefault.Db.GetGuidNE(rdSelect, 1)
        rowAppointments("AppointmentCreated") = dsDefault.Db.GetDateTime(rdSelect, 2)
        rowAppointments("ReminderSent") = dsDefault.Db.GetBoolean(rdSelect, 3)
        rowAppointments("ClientHasArrived") = dsDefault.Db.GetBoolean(rdSelect, 4)
        rowAppointments("AppointmentConfirmationLetter") = dsDefault.Db.GetBoolean(rdSelect, 5)
        rowAppointments("AppointmentConfirmationLetterSent") = dsDefault.Db.GetBoolean(rdSelect, 6)
        rowAppointments("AllDay") = dsDefault.Db.GetBoolean(rdSelect, 7)
        rowAppointments("TypeID") = dsDefault.Db.GetInt32(rdSelect, 8)
        rowAppointments("StatusID") = dsDefault.Db.GetInt32(rdSelect, 9)
        rowAppointments("AppointmentCancelled") = dsDefault.Db.GetBoolean(rdSelect, 10)
        rowAppointments("AppointmentTypeID") = dsDefault.Db.GetInt32(rdSelect, 11)
        rowAppointments("AppointmentInvoiced") = dsDefault.Db.GetBoolean(rdSelect, 12)
        rowAppointments("AppointmentLastUpdated") = dsDefault.Db.GetDateTimeNE(rdSelect, 13)
        rowAppointments("AppointmentNotes") = dsDefault.Db.GetString(rdSelect, 14)
        rowAppointments("AppointmentStartTime") = dsDefault.Db.GetDateTime(rdSelect, 15)
        rowAppointments("AppointmentEndTime") = dsDefault.Db.GetDateTime(rdSelect, 16)
        rowAppointments("RecurrenceInfo") = dsDefault.Db.GetString(rdSelect, 17)
        rowAppointments("ReminderInfo") = dsDefault.Db.GetString(rdSelect, 18)
        rowAppointments("AppointmentConfirmationLetterDate") = dsDefault.Db.GetDateTimeNE(rdSelect, 19)

        rowAppointments("OutlookEntryID") = dsDefault.Db.GetStringNE(rdSelect, 20)

        rowAppointments("AppointmentReferralGUID") = dsDefault.Db.GetGuidNE(rdSelect, 21)

        rowAppointments("AppointmentGLGUID") = dsDefault.Db.GetGuidNE(rdSelect, 22)

        rowAppointments("ClientGUID") = dsDefault.Db.GetGuidNE(rdSelect, 23)

        rowAppointments("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(rdSelect, 24)

        rowAppointments("AppointmentCreatedBy") = dsDefault.Db.GetInt32(rdSelect, 25)

        rowAppointments("PractitionerID") = dsDefault.Db.GetInt32(rdSelect, 26)

        rowAppointments("LabelID") = dsDefault.Db.GetInt32(rdSelect, 27)

        rowAppointments("AppointmentItemGUID") = dsDefault.Db.GetGuid(rdSelect, 28)

        ' Gx_mode is saved in sMode6 and set to Select while LoadAppointments runs, then restored.
        ' The caller's mode is therefore unchanged after the load.
        sMode6 = Gx_mode

        Gx_mode = StatementType.Select
        LoadAppointments()
        Gx_mode = sMode6

      Else
        RcdFound6 = 0
      End If

      ' The reader is closed on both the found and not-found paths.
      rdSelect.Close()
    End Sub

#End Region


  End Class

End Namespace
