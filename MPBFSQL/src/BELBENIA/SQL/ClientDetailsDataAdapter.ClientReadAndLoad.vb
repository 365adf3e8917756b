' Derives the working state and computed columns of the single client row held in rowClient.
' ReadRowClient sets Gx_mode from the row state, passes the date columns through the library's
' reset helpers and copies each column's pre-edit value into the m__...Original fields; a deleted
' row is swapped for a copy of its original values. LoadClient, OnLoadActionsClient and
' CheckExtendedTableClient fill the derived columns from the row and from
' GetAppointmentsAttended0, GetLastAppointmentDate0 and GetFirstAppointmentDate0. The derived
' columns are appointment counts and dates, the two joined name forms and the age. LoadClient and
' CheckExtendedTableClient also look up ClientTitle in the Titles table, and only
' CheckExtendedTableClient raises errors for a missing title or an empty ClientGUID.
Namespace MPBF.SQL
Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter, IClientDetailsDataAdapter





    ''' <summary>
    ''' Captures the row's state and its baseline values into adapter fields, so the rest of the
    ''' adapter can compare against values from before the edits.
    ''' </summary>
    Private Sub ReadRowClient()

        ' Gx_mode comes only from the row state, so an Added, Modified or Deleted row each yields
        ' its own mode.
        Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowClient.RowState)

        ' A deleted DataRow has no current version, and ADO.NET throws when one is read, so the
        ' date columns of a deleted row are left untouched. ClientLastUpdated goes through
        ' ResetMillisecondsObject, while the other five date columns go through ResetTimeObject.
        If Me.rowClient.RowState <> DataRowState.Deleted Then
            Me.rowClient.Item("DateOfBirth") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowClient.Item("DateOfBirth"))
            Me.rowClient.Item("ClientLastUpdated") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(Me.rowClient.Item("ClientLastUpdated"))
            Me.rowClient.Item("ClientCreated") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowClient.Item("ClientCreated"))
            Me.rowClient.Item("ClientCustomDate1") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowClient.Item("ClientCustomDate1"))
            Me.rowClient.Item("ClientCustomDate2") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowClient.Item("ClientCustomDate2"))
            Me.rowClient.Item("MedicareDetailsLastVerifiedDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.rowClient.Item("MedicareDetailsLastVerifiedDate"))
        End If

        ' An added row has no Original version, and reading DataRowVersion.Original on it throws.
        ' Unchanged, Modified and Deleted rows all keep one, so they take this branch.
        If Me.rowClient.RowState <> DataRowState.Added Then
            Me.m__MailingListOriginal = Me.rowClient.Item("MailingList", DataRowVersion.Original)
            Me.m__DeceasedOriginal = Me.rowClient.Item("Deceased", DataRowVersion.Original)
            Me.m__PrivacyFormSignedOriginal = Me.rowClient.Item("PrivacyFormSigned", DataRowVersion.Original)
            Me.m__AppointmentQtyOnLoadOriginal = Me.rowClient.Item("AppointmentQtyOnLoad", DataRowVersion.Original)
            Me.m__FriendlyClientIDOriginal = Me.rowClient.Item("FriendlyClientID", DataRowVersion.Original)
            Me.m__FirstNameOriginal = Me.rowClient.Item("FirstName", DataRowVersion.Original)
            Me.m__LastNameOriginal = Me.rowClient.Item("LastName", DataRowVersion.Original)
            Me.m__PreferredNameOriginal = Me.rowClient.Item("PreferredName", DataRowVersion.Original)
            Me.m__DateOfBirthOriginal = Me.rowClient.Item("DateOfBirth", DataRowVersion.Original)
            Me.m__NotesOriginal = Me.rowClient.Item("Notes", DataRowVersion.Original)
            Me.m__HealthFundMemberIDOriginal = Me.rowClient.Item("HealthFundMemberID", DataRowVersion.Original)
            Me.m__MedicareNoOriginal = Me.rowClient.Item("MedicareNo", DataRowVersion.Original)
            Me.m__MedicareExpiryOriginal = Me.rowClient.Item("MedicareExpiry", DataRowVersion.Original)
            Me.m__SMS_ReminderOriginal = Me.rowClient.Item("SMS_Reminder", DataRowVersion.Original)
            Me.m__Email_ReminderOriginal = Me.rowClient.Item("Email_Reminder", DataRowVersion.Original)
            Me.m__Phone_ReminderOriginal = Me.rowClient.Item("Phone_Reminder", DataRowVersion.Original)
            Me.m__ClientLastUpdatedOriginal = Me.rowClient.Item("ClientLastUpdated", DataRowVersion.Original)
            Me.m__ClientCreatedOriginal = Me.rowClient.Item("ClientCreated", DataRowVersion.Original)
            Me.m__ClientPractitionerIDOriginal = Me.rowClient.Item("ClientPractitionerID", DataRowVersion.Original)
            Me.m__OccupationDetailsOriginal = Me.rowClient.Item("OccupationDetails", DataRowVersion.Original)
            Me.m__GenderOriginal = Me.rowClient.Item("Gender", DataRowVersion.Original)
            Me.m__ThirdPartyBillableGUIDOriginal = Me.rowClient.Item("ThirdPartyBillableGUID", DataRowVersion.Original)
            Me.m__ClientCustomText1Original = Me.rowClient.Item("ClientCustomText1", DataRowVersion.Original)
            Me.m__ClientCustomText2Original = Me.rowClient.Item("ClientCustomText2", DataRowVersion.Original)
            Me.m__ClientCustomCheck1Original = Me.rowClient.Item("ClientCustomCheck1", DataRowVersion.Original)
            Me.m__ClientCustomCheck2Original = Me.rowClient.Item("ClientCustomCheck2", DataRowVersion.Original)
            Me.m__ClientCustomCheck3Original = Me.rowClient.Item("ClientCustomCheck3", DataRowVersion.Original)
            Me.m__ClientCustomCheck4Original = Me.rowClient.Item("ClientCustomCheck4", DataRowVersion.Original)
            Me.m__ClientCustomCheck5Original = Me.rowClient.Item("ClientCustomCheck5", DataRowVersion.Original)
            Me.m__ClientCustomDate1Original = Me.rowClient.Item("ClientCustomDate1", DataRowVersion.Original)
            Me.m__ClientCustomDate2Original = Me.rowClient.Item("ClientCustomDate2", DataRowVersion.Original)
            Me.m__MedicareReferenceNumberOriginal = Me.rowClient.Item("MedicareReferenceNumber", DataRowVersion.Original)
            Me.m__MedicareDetailsLastVerifiedDateOriginal = Me.rowClient.Item("MedicareDetailsLastVerifiedDate", DataRowVersion.Original)
            Me.m__RedFlagOriginal = Me.rowClient.Item("RedFlag", DataRowVersion.Original)
            Me.m__RedFlagNoteOriginal = Me.rowClient.Item("RedFlagNote", DataRowVersion.Original)
            Me.m__ClientEntryTypeIDOriginal = Me.rowClient.Item("ClientEntryTypeID", DataRowVersion.Original)
            Me.m__OccupationGUIDOriginal = Me.rowClient.Item("OccupationGUID", DataRowVersion.Original)
            Me.m__HealthFundGUIDOriginal = Me.rowClient.Item("HealthFundGUID", DataRowVersion.Original)
            Me.m__EthnicityGUIDOriginal = Me.rowClient.Item("EthnicityGUID", DataRowVersion.Original)
            Me.m__BenefitTypeGUIDOriginal = Me.rowClient.Item("BenefitTypeGUID", DataRowVersion.Original)
            Me.m__MaritalStatusGUIDOriginal = Me.rowClient.Item("MaritalStatusGUID", DataRowVersion.Original)
            Me.m__ClientLastUpdatedByOriginal = Me.rowClient.Item("ClientLastUpdatedBy", DataRowVersion.Original)
            Me.m__ClientCreatedByOriginal = Me.rowClient.Item("ClientCreatedBy", DataRowVersion.Original)
            Me.m__ClientTitleGUIDOriginal = Me.rowClient.Item("ClientTitleGUID", DataRowVersion.Original)
            Me.m__PreferredPaymentTypeGUIDOriginal = Me.rowClient.Item("PreferredPaymentTypeGUID", DataRowVersion.Original)
        Else
            Me.m__MailingListOriginal = Me.rowClient.Item("MailingList")
            Me.m__DeceasedOriginal = Me.rowClient.Item("Deceased")
            Me.m__PrivacyFormSignedOriginal = Me.rowClient.Item("PrivacyFormSigned")
            Me.m__AppointmentQtyOnLoadOriginal = Me.rowClient.Item("AppointmentQtyOnLoad")
            Me.m__FriendlyClientIDOriginal = Me.rowClient.Item("FriendlyClientID")
            Me.m__FirstNameOriginal = Me.rowClient.Item("FirstName")
            Me.m__LastNameOriginal = Me.rowClient.Item("LastName")
            Me.m__PreferredNameOriginal = Me.rowClient.Item("PreferredName")
            Me.m__DateOfBirthOriginal = Me.rowClient.Item("DateOfBirth")
            Me.m__NotesOriginal = Me.rowClient.Item("Notes")
            Me.m__HealthFundMemberIDOriginal = Me.rowClient.Item("HealthFundMemberID")
            Me.m__MedicareNoOriginal = Me.rowClient.Item("MedicareNo")
            Me.m__MedicareExpiryOriginal = Me.rowClient.Item("MedicareExpiry")
            Me.m__SMS_ReminderOriginal = Me.rowClient.Item("SMS_Reminder")
            Me.m__Email_ReminderOriginal = Me.rowClient.Item("Email_Reminder")
            Me.m__Phone_ReminderOriginal = Me.rowClient.Item("Phone_Reminder")
            Me.m__ClientLastUpdatedOriginal = Me.rowClient.Item("ClientLastUpdated")
            Me.m__ClientCreatedOriginal = Me.rowClient.Item("ClientCreated")
            Me.m__ClientPractitionerIDOriginal = Me.rowClient.Item("ClientPractitionerID")
            Me.m__OccupationDetailsOriginal = Me.rowClient.Item("OccupationDetails")
            Me.m__GenderOriginal = Me.rowClient.Item("Gender")
            Me.m__ThirdPartyBillableGUIDOriginal = Me.rowClient.Item("ThirdPartyBillableGUID")
            Me.m__ClientCustomText1Original = Me.rowClient.Item("ClientCustomText1")
            Me.m__ClientCustomText2Original = Me.rowClient.Item("ClientCustomText2")
            Me.m__ClientCustomCheck1Original = Me.rowClient.Item("ClientCustomCheck1")
            Me.m__ClientCustomCheck2Original = Me.rowClient.Item("ClientCustomCheck2")
            Me.m__ClientCustomCheck3Original = Me.rowClient.Item("ClientCustomCheck3")
            Me.m__ClientCustomCheck4Original = Me.rowClient.Item("ClientCustomCheck4")
            Me.m__ClientCustomCheck5Original = Me.rowClient.Item("ClientCustomCheck5")
            Me.m__ClientCustomDate1Original = Me.rowClient.Item("ClientCustomDate1")
            Me.m__ClientCustomDate2Original = Me.rowClient.Item("ClientCustomDate2")
            Me.m__MedicareReferenceNumberOriginal = Me.rowClient.Item("MedicareReferenceNumber")
            Me.m__MedicareDetailsLastVerifiedDateOriginal = Me.rowClient.Item("MedicareDetailsLastVerifiedDate")
            Me.m__RedFlagOriginal = Me.rowClient.Item("RedFlag")
            Me.m__RedFlagNoteOriginal = Me.rowClient.Item("RedFlagNote")
            Me.m__ClientEntryTypeIDOriginal = Me.rowClient.Item("ClientEntryTypeID")
            Me.m__OccupationGUIDOriginal = Me.rowClient.Item("OccupationGUID")
            Me.m__HealthFundGUIDOriginal = Me.rowClient.Item("HealthFundGUID")
            Me.m__EthnicityGUIDOriginal = Me.rowClient.Item("EthnicityGUID")
            Me.m__BenefitTypeGUIDOriginal = Me.rowClient.Item("BenefitTypeGUID")
            Me.m__MaritalStatusGUIDOriginal = Me.rowClient.Item("MaritalStatusGUID")
            Me.m__ClientLastUpdatedByOriginal = Me.rowClient.Item("ClientLastUpdatedBy")
            Me.m__ClientCreatedByOriginal = Me.rowClient.Item("ClientCreatedBy")
            Me.m__ClientTitleGUIDOriginal = Me.rowClient.Item("ClientTitleGUID")
            Me.m__PreferredPaymentTypeGUIDOriginal = Me.rowClient.Item("PreferredPaymentTypeGUID")
        End If

        ' _Gxremove is True only for a deleted row, and it is recomputed on every call.
        Me._Gxremove = Me.rowClient.RowState = DataRowState.Deleted

        If Me._Gxremove Then
            ' Replaces rowClient with a copy built from the original values, so later code can
            ' read the columns of the deleted row without the deleted-row exception. From here on,
            ' rowClient no longer refers to the row that sits in the table.
            Me.rowClient = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowClient), ClientDetailsDataSet.ClientRow)
        End If

    End Sub

    ''' <summary>
    ''' Fills the derived columns of rowClient and then resolves ClientTitle from ClientTitleGUID. A
    ''' failed title lookup leaves ClientTitle as it was and is not treated as an error.
    ''' </summary>
    Private Sub LoadClient()

        ' AppointmentsAttended is overwritten on every call with the value from
        ' GetAppointmentsAttended0 for this client's GUID.
        Me.rowClient.AppointmentsAttended = Me.GetAppointmentsAttended0(Me.rowClient.ClientGUID)
        ' AppointmentQty is set only when both parts are non-null, for example 5 attended plus 3
        ' on load gives 8. If either part is null, AppointmentQty keeps its previous value.
        If (Not Me.rowClient.IsAppointmentsAttendedNull()) AndAlso (Not Me.rowClient.IsAppointmentQtyOnLoadNull()) Then
            Me.rowClient.AppointmentQty = Me.rowClient.AppointmentsAttended + Me.rowClient.AppointmentQtyOnLoad
        End If

        Me.rowClient.LastAppointmentDate = Me.GetLastAppointmentDate0(Me.rowClient.ClientGUID)

        Me.rowClient.FirstAppointmentDate = Me.GetFirstAppointmentDate0(Me.rowClient.ClientGUID)


        ' With LastName "B" and FirstName "A", this gives "B, A", and the line below gives "A B".
        Me.rowClient.ClientLastFirstName = Me.rowClient.LastName & ", " & Me.rowClient.FirstName


        Me.rowClient.ClientFirstLastName = Me.rowClient.FirstName & " " & Me.rowClient.LastName

        ' The age is measured against DateTime.Now, so the same row gives a different age
        ' depending on when it is loaded. A null DateOfBirth leaves ClientAge unchanged.
        If Not Me.rowClient.IsDateOfBirthNull() Then
            Me.rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(Me.rowClient.DateOfBirth, DateTime.Now)
        End If


        ' Only a non-null ClientTitleGUID triggers the query, and a null one clears ClientTitle in
        ' the Else branch.
        If Not Me.rowClient.IsClientTitleGUIDNull() Then


            Dim cmd0 As Deklarit.Data.ReadWriteCommand
            cmd0 = Me.connDefault.GetCommand("SELECT [Title] AS ClientTitle FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ClientTitleGUID ", False)
            ' The parameter is added only when the command has none, so it is never added twice.
            ' SetParameter(0, ...) then fills that first position with the row's GUID.
            If cmd0.IDbCommand.Parameters.Count = 0 Then
                cmd0.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
            End If

            cmd0.SetParameter(0, Me.rowClient.Item("ClientTitleGUID"))

            Dim reader0 As IDataReader

            reader0 = cmd0.FetchData()
            ' When no Titles row matches, ClientTitle is left as it was rather than cleared,
            ' unlike the null-GUID case below.
            If cmd0.HasMoreRows Then

                Me.rowClient.Item("ClientTitle") = Me.dsDefault.Db.GetString(reader0, 0)

            End If
            ' The reader is closed on both the match and no-match paths. An exception thrown by
            ' GetString would skip this close.
            reader0.Close()

        Else

            Me.rowClient.Item("ClientTitle") = System.Convert.DBNull

        End If
    End Sub

    ''' <summary>
    ''' Recomputes the same derived columns as LoadClient, in the same order, but does not touch
    ''' ClientTitle and runs no query of its own.
    ''' </summary>
    Private Sub OnLoadActionsClient()

        ' The appointment values again come from the three helper calls, keyed only by ClientGUID.
        Me.rowClient.AppointmentsAttended = Me.GetAppointmentsAttended0(Me.rowClient.ClientGUID)
        If (Not Me.rowClient.IsAppointmentsAttendedNull()) AndAlso (Not Me.rowClient.IsAppointmentQtyOnLoadNull()) Then
            Me.rowClient.AppointmentQty = Me.rowClient.AppointmentsAttended + Me.rowClient.AppointmentQtyOnLoad
        End If

        Me.rowClient.LastAppointmentDate = Me.GetLastAppointmentDate0(Me.rowClient.ClientGUID)

        Me.rowClient.FirstAppointmentDate = Me.GetFirstAppointmentDate0(Me.rowClient.ClientGUID)


        Me.rowClient.ClientLastFirstName = Me.rowClient.LastName & ", " & Me.rowClient.FirstName


        Me.rowClient.ClientFirstLastName = Me.rowClient.FirstName & " " & Me.rowClient.LastName

        If Not Me.rowClient.IsDateOfBirthNull() Then
            Me.rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(Me.rowClient.DateOfBirth, DateTime.Now)
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the derived columns, then validates the row. It throws when the title GUID is set
    ''' but not found in Titles, and when ClientGUID is Guid.Empty.
    ''' </summary>
    Private Sub CheckExtendedTableClient()

        ' These derived-column steps run before either validation check, so they take place even
        ' for a row that is then rejected.
        Me.rowClient.AppointmentsAttended = Me.GetAppointmentsAttended0(Me.rowClient.ClientGUID)
        If (Not Me.rowClient.IsAppointmentsAttendedNull()) AndAlso (Not Me.rowClient.IsAppointmentQtyOnLoadNull()) Then
            Me.rowClient.AppointmentQty = Me.rowClient.AppointmentsAttended + Me.rowClient.AppointmentQtyOnLoad
        End If

        Me.rowClient.LastAppointmentDate = Me.GetLastAppointmentDate0(Me.rowClient.ClientGUID)

        Me.rowClient.FirstAppointmentDate = Me.GetFirstAppointmentDate0(Me.rowClient.ClientGUID)


        Me.rowClient.ClientLastFirstName = Me.rowClient.LastName & ", " & Me.rowClient.FirstName


        Me.rowClient.ClientFirstLastName = Me.rowClient.FirstName & " " & Me.rowClient.LastName

        If Not Me.rowClient.IsDateOfBirthNull() Then
            Me.rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(Me.rowClient.DateOfBirth, DateTime.Now)
        End If


        If Not Me.rowClient.IsClientTitleGUIDNull() Then


            Dim cmd0 As Deklarit.Data.ReadWriteCommand
            cmd0 = Me.connDefault.GetCommand("SELECT [Title] AS ClientTitle FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ClientTitleGUID ", False)
            If cmd0.IDbCommand.Parameters.Count = 0 Then
                cmd0.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
            End If

            cmd0.SetParameter(0, Me.rowClient.Item("ClientTitleGUID"))

            Dim reader0 As IDataReader

            reader0 = cmd0.FetchData()
            ' A missing Titles row counts as an error only for a non-empty GUID. In that case the
            ' reader is closed before TitlesForeignKeyNotFoundException is thrown, with the
            ' message built from the "inex" resource and the "Titles" table name.
            If Not cmd0.HasMoreRows Then
                If Not Me.rowClient.ClientTitleGUID.Equals(Guid.Empty) Then
                    reader0.Close()
                    Throw New TitlesForeignKeyNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Titles")))
                End If
            End If
            ' When a row matched, its Title is stored here. When none matched and the GUID was
            ' Guid.Empty, GetString has no current row to read, so the exception is caught and
            ' ClientTitle becomes DBNull.
            Try
                Me.rowClient.Item("ClientTitle") = Me.dsDefault.Db.GetString(reader0, 0)
            Catch ex0 As Exception
                Me.rowClient.Item("ClientTitle") = System.Convert.DBNull
            End Try
            reader0.Close()

        Else

            ' A null ClientTitleGUID always clears ClientTitle, and no query is run for it.
            Me.rowClient.Item("ClientTitle") = System.Convert.DBNull

        End If
        ' ClientGUID is checked last, so an empty key is reported only after the title lookup has
        ' succeeded or been tolerated. A title error is therefore raised first when both checks
        ' would fail.
        If Guid.Empty.Equals(Me.rowClient.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
    End Sub

End Class
End Namespace
