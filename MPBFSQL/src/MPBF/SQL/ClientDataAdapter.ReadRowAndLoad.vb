' Prepares a single client row for the adapter's later steps. ReadRowClient records the row's mode
' and its pre-edit column values in the m__*Original fields. The three load methods fill the row's
' computed columns. All of them read and write the shared rowClient field, so it must be set
' before any of them runs, and ReadRowClient may replace it with a copy when the row is deleted.
' LoadClient, OnLoadActionsClient and CheckExtendedTableClient compute the same appointment
' counts, appointment dates, display names and age from ClientGUID; only CheckExtendedTableClient
' then rejects an empty GUID.
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Resources
Imports System.Data.SqlClient
Imports Deklarit.Utils
Imports Deklarit.Security
Imports Deklarit.Validation
Imports Deklarit.Transactions
Imports Deklarit.Patterns.BusinessFoundation
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Validation
Imports Deklarit.Permissions


Namespace MPBF.SQL
    Partial Public Class ClientDataAdapter
        Implements IDataAdapter, IClientDataAdapter


        ''' <summary>
        ''' Runs once per row before the row is processed. It sets Gx_mode and _Gxremove and fills
        ''' every m__*Original field, then leaves rowClient pointing either at the same row or, for
        ''' a deleted row, at a clone.
        ''' </summary>
        Private Sub ReadRowClient()
            ' The mode is taken from the row state before any swap below, so a deleted row keeps a
            ' delete mode even though rowClient is later replaced by a non-deleted clone.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClient.RowState)
            ' A deleted row's current values cannot be read or written in ADO.NET, so the date
            ' normalization is only done for added, modified or unchanged rows.
            If rowClient.RowState <> DataRowState.Deleted Then
                ' The date-only columns go through ResetTimeObject, while ClientLastUpdated only
                ' has its milliseconds reset, so its time of day is kept. MedicareExpiry is not
                ' touched here.
                rowClient!DateOfBirth = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient!DateOfBirth)
                rowClient!ClientLastUpdated = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowClient!ClientLastUpdated)
                rowClient!ClientCreated = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient!ClientCreated)
                rowClient!ClientCustomDate1 = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient!ClientCustomDate1)
                rowClient!ClientCustomDate2 = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient!ClientCustomDate2)
                rowClient!MedicareDetailsLastVerifiedDate = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient!MedicareDetailsLastVerifiedDate)
            End If
            ' An added row has no Original version, and asking for it raises an exception, so only
            ' rows loaded from the store read DataRowVersion.Original here.
            If rowClient.RowState <> DataRowState.Added Then
                ' The Original version is unaffected by the assignments above, because they change
                ' only the current version, so these values are exactly what was loaded.
                m__AppointmentQtyOnLoadOriginal = rowClient("AppointmentQtyOnLoad", DataRowVersion.Original)
                m__MailingListOriginal = rowClient("MailingList", DataRowVersion.Original)
                m__DeceasedOriginal = rowClient("Deceased", DataRowVersion.Original)
                m__PrivacyFormSignedOriginal = rowClient("PrivacyFormSigned", DataRowVersion.Original)
                m__FirstNameOriginal = rowClient("FirstName", DataRowVersion.Original)
                m__LastNameOriginal = rowClient("LastName", DataRowVersion.Original)
                m__DateOfBirthOriginal = rowClient("DateOfBirth", DataRowVersion.Original)
                m__NotesOriginal = rowClient("Notes", DataRowVersion.Original)
                m__HealthFundMemberIDOriginal = rowClient("HealthFundMemberID", DataRowVersion.Original)
                m__MedicareNoOriginal = rowClient("MedicareNo", DataRowVersion.Original)
                m__MedicareExpiryOriginal = rowClient("MedicareExpiry", DataRowVersion.Original)
                m__SMS_ReminderOriginal = rowClient("SMS_Reminder", DataRowVersion.Original)
                m__Email_ReminderOriginal = rowClient("Email_Reminder", DataRowVersion.Original)
                m__Phone_ReminderOriginal = rowClient("Phone_Reminder", DataRowVersion.Original)
                m__ClientLastUpdatedOriginal = rowClient("ClientLastUpdated", DataRowVersion.Original)
                m__ClientCreatedOriginal = rowClient("ClientCreated", DataRowVersion.Original)
                m__ClientPractitionerIDOriginal = rowClient("ClientPractitionerID", DataRowVersion.Original)
                m__OccupationDetailsOriginal = rowClient("OccupationDetails", DataRowVersion.Original)
                m__GenderOriginal = rowClient("Gender", DataRowVersion.Original)
                m__ThirdPartyBillableGUIDOriginal = rowClient("ThirdPartyBillableGUID", DataRowVersion.Original)
                m__ClientCustomText1Original = rowClient("ClientCustomText1", DataRowVersion.Original)
                m__ClientCustomText2Original = rowClient("ClientCustomText2", DataRowVersion.Original)
                m__ClientCustomCheck1Original = rowClient("ClientCustomCheck1", DataRowVersion.Original)
                m__ClientCustomCheck2Original = rowClient("ClientCustomCheck2", DataRowVersion.Original)
                m__ClientCustomCheck3Original = rowClient("ClientCustomCheck3", DataRowVersion.Original)
                m__ClientCustomCheck4Original = rowClient("ClientCustomCheck4", DataRowVersion.Original)
                m__ClientCustomCheck5Original = rowClient("ClientCustomCheck5", DataRowVersion.Original)
                m__ClientCustomDate1Original = rowClient("ClientCustomDate1", DataRowVersion.Original)
                m__ClientCustomDate2Original = rowClient("ClientCustomDate2", DataRowVersion.Original)
                m__MedicareReferenceNumberOriginal = rowClient("MedicareReferenceNumber", DataRowVersion.Original)
                m__MedicareDetailsLastVerifiedDateOriginal = rowClient("MedicareDetailsLastVerifiedDate", DataRowVersion.Original)
                m__FriendlyClientIDOriginal = rowClient("FriendlyClientID", DataRowVersion.Original)
                m__PreferredNameOriginal = rowClient("PreferredName", DataRowVersion.Original)
                m__RedFlagOriginal = rowClient("RedFlag", DataRowVersion.Original)
                m__RedFlagNoteOriginal = rowClient("RedFlagNote", DataRowVersion.Original)
                m__ClientEntryTypeIDOriginal = rowClient("ClientEntryTypeID", DataRowVersion.Original)
                m__OccupationGUIDOriginal = rowClient("OccupationGUID", DataRowVersion.Original)
                m__HealthFundGUIDOriginal = rowClient("HealthFundGUID", DataRowVersion.Original)
                m__EthnicityGUIDOriginal = rowClient("EthnicityGUID", DataRowVersion.Original)
                m__BenefitTypeGUIDOriginal = rowClient("BenefitTypeGUID", DataRowVersion.Original)
                m__MaritalStatusGUIDOriginal = rowClient("MaritalStatusGUID", DataRowVersion.Original)
                m__ClientLastUpdatedByOriginal = rowClient("ClientLastUpdatedBy", DataRowVersion.Original)
                m__ClientCreatedByOriginal = rowClient("ClientCreatedBy", DataRowVersion.Original)
                m__ClientTitleGUIDOriginal = rowClient("ClientTitleGUID", DataRowVersion.Original)
                m__PreferredPaymentTypeGUIDOriginal = rowClient("PreferredPaymentTypeGUID", DataRowVersion.Original)
            Else
                ' For an added row the "original" values are its current values. They are read
                ' after the normalization above, so the date fields here already have their time
                ' parts reset.
                m__AppointmentQtyOnLoadOriginal = rowClient!AppointmentQtyOnLoad
                m__MailingListOriginal = rowClient!MailingList
                m__DeceasedOriginal = rowClient!Deceased
                m__PrivacyFormSignedOriginal = rowClient!PrivacyFormSigned
                m__FirstNameOriginal = rowClient!FirstName
                m__LastNameOriginal = rowClient!LastName
                m__DateOfBirthOriginal = rowClient!DateOfBirth
                m__NotesOriginal = rowClient!Notes
                m__HealthFundMemberIDOriginal = rowClient!HealthFundMemberID
                m__MedicareNoOriginal = rowClient!MedicareNo
                m__MedicareExpiryOriginal = rowClient!MedicareExpiry
                m__SMS_ReminderOriginal = rowClient!SMS_Reminder
                m__Email_ReminderOriginal = rowClient!Email_Reminder
                m__Phone_ReminderOriginal = rowClient!Phone_Reminder
                m__ClientLastUpdatedOriginal = rowClient!ClientLastUpdated
                m__ClientCreatedOriginal = rowClient!ClientCreated
                m__ClientPractitionerIDOriginal = rowClient!ClientPractitionerID
                m__OccupationDetailsOriginal = rowClient!OccupationDetails
                m__GenderOriginal = rowClient!Gender
                m__ThirdPartyBillableGUIDOriginal = rowClient!ThirdPartyBillableGUID
                m__ClientCustomText1Original = rowClient!ClientCustomText1
                m__ClientCustomText2Original = rowClient!ClientCustomText2
                m__ClientCustomCheck1Original = rowClient!ClientCustomCheck1
                m__ClientCustomCheck2Original = rowClient!ClientCustomCheck2
                m__ClientCustomCheck3Original = rowClient!ClientCustomCheck3
                m__ClientCustomCheck4Original = rowClient!ClientCustomCheck4
                m__ClientCustomCheck5Original = rowClient!ClientCustomCheck5
                m__ClientCustomDate1Original = rowClient!ClientCustomDate1
                m__ClientCustomDate2Original = rowClient!ClientCustomDate2
                m__MedicareReferenceNumberOriginal = rowClient!MedicareReferenceNumber
                m__MedicareDetailsLastVerifiedDateOriginal = rowClient!MedicareDetailsLastVerifiedDate
                m__FriendlyClientIDOriginal = rowClient!FriendlyClientID
                m__PreferredNameOriginal = rowClient!PreferredName
                m__RedFlagOriginal = rowClient!RedFlag
                m__RedFlagNoteOriginal = rowClient!RedFlagNote
                m__ClientEntryTypeIDOriginal = rowClient!ClientEntryTypeID
                m__OccupationGUIDOriginal = rowClient!OccupationGUID
                m__HealthFundGUIDOriginal = rowClient!HealthFundGUID
                m__EthnicityGUIDOriginal = rowClient!EthnicityGUID
                m__BenefitTypeGUIDOriginal = rowClient!BenefitTypeGUID
                m__MaritalStatusGUIDOriginal = rowClient!MaritalStatusGUID
                m__ClientLastUpdatedByOriginal = rowClient!ClientLastUpdatedBy
                m__ClientCreatedByOriginal = rowClient!ClientCreatedBy
                m__ClientTitleGUIDOriginal = rowClient!ClientTitleGUID
                m__PreferredPaymentTypeGUIDOriginal = rowClient!PreferredPaymentTypeGUID
            End If
            ' _Gxremove records whether the row is being deleted. Because the test uses the row
            ' state before the swap below, it stays True even though the replacement row is not in
            ' the Deleted state.
            _Gxremove = rowClient.RowState = DataRowState.Deleted
            If _Gxremove Then
                ' The deleted row is replaced with the row returned by CloneOriginalDataRow, built
                ' from the deleted row's original values. Later steps can then read its columns,
                ' which the deleted row itself refuses.
                rowClient = CType(DataSetUtil.CloneOriginalDataRow(rowClient), ClientDataSet.ClientRow)
            End If
        End Sub


        ''' <summary>
        ''' Fills the computed columns of rowClient from lookups keyed by ClientGUID and from the
        ''' row's own name and birth-date columns. Each call overwrites the values left by any
        ''' earlier call.
        ''' </summary>
        Private Sub LoadClient()
            ' The cancelled and attended counts come from separate lookups on the same ClientGUID.
            ' The attended count must be assigned before the total below, which reads it back from
            ' the row.
            rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
            ' The total is only recomputed when both parts are present. For example, attended 3
            ' and AppointmentQtyOnLoad 2 give AppointmentQty 5. If either part is DBNull,
            ' AppointmentQty keeps whatever value it already had.
            If Not rowClient.IsAppointmentsAttendedNull() AndAlso Not rowClient.IsAppointmentQtyOnLoadNull() Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If
            ' The last and first appointment dates are assigned straight from their lookups, keyed
            ' by the same ClientGUID as the counts.
            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)

            ' Builds two display forms from the same two columns. LastName "B" and FirstName "A"
            ' give "B, A" here and "A B" on the next line.
            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName
            ' ClientAge is only set when a birth date exists; otherwise the previous ClientAge
            ' stays in the row. The age is measured against DateTime.Now, so the same row can
            ' yield a different age on a later day.
            If Not rowClient.IsDateOfBirthNull() Then
                rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
            End If
        End Sub


        ''' <summary>
        ''' Performs the same computations as LoadClient, in the same order and with the same null
        ''' guards, so the two produce identical computed columns for the same row and lookup
        ''' results.
        ''' </summary>
        Private Sub OnLoadActionsClient()
            rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
            If Not rowClient.IsAppointmentsAttendedNull() AndAlso Not rowClient.IsAppointmentQtyOnLoadNull() Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If
            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName
            If Not rowClient.IsDateOfBirthNull() Then
                rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
            End If
        End Sub


        ''' <summary>
        ''' Repeats the LoadClient computations and then validates the key. The lookups therefore
        ''' run, and the computed columns are written, even for a row that is then rejected.
        ''' </summary>
        Private Sub CheckExtendedTableClient()
            rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
            If Not rowClient.IsAppointmentsAttendedNull() AndAlso Not rowClient.IsAppointmentQtyOnLoadNull() Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If
            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName
            If Not rowClient.IsDateOfBirthNull() Then
                rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
            End If
            ' An all-zero GUID is treated as a missing key and raises EmptyNotAllowedException.
            ' Its message is built from the "notnullempty" resource formatted with "Client GUID",
            ' and any computed columns set above remain in the row.
            If Guid.Empty.Equals(rowClient.ClientGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
            End If
        End Sub


    End Class
End Namespace
