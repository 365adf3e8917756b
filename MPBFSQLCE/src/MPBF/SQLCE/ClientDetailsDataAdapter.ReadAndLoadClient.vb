' Prepares the single client row held in the shared rowClient field and fills in its derived
' columns. ReadRowClient sets Gx_mode from the row state and normalizes the date columns. It also
' copies every column's starting value into the m__...Original fields, and for a deleted row it
' swaps rowClient for a clone of the original row. LoadClient, OnLoadActionsClient and
' CheckExtendedTableClient each recompute the same derived columns from rowClient: appointment
' counts and dates, two name forms and age. LoadClient and CheckExtendedTableClient also look up
' the title text through connDefault, and CheckExtendedTableClient additionally enforces the title
' reference and a non-empty ClientGUID. rowClient, connDefault and dsDefault must be set before
' any of these methods run.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports Deklarit
Imports System.Text
Imports System.Resources
Imports System.Globalization
Imports Deklarit.Runtime
Imports Deklarit.Utils.Mode
Imports Deklarit.Utils.DateTimeUtil
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQLCE
    Partial Public Class ClientDetailsDataAdapter
        Implements IDataAdapter, IClientDetailsDataAdapter

#Region "Properties To Handle Original Values"
#End Region

        ' Processing before reading row from file: Client 
        Private Sub ReadRowClient()

            ' The edit mode for the rest of the processing is taken straight from the row's
            ' DataRowState, so it must be read before rowClient is replaced further down.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClient.RowState)

            ' A deleted row's current values cannot be read or written in a DataRow, so
            ' normalization is skipped for it.
            If Not rowClient.RowState = DataRowState.Deleted Then
                ' ClientLastUpdated goes through ResetMillisecondsObject, while the other five
                ' date columns go through ResetTimeObject; keep the two helpers matched to their
                ' columns when adding dates.
                rowClient("DateOfBirth") = ResetTimeObject(rowClient("DateOfBirth"))
                rowClient("ClientLastUpdated") = ResetMillisecondsObject(rowClient("ClientLastUpdated"))
                rowClient("ClientCreated") = ResetTimeObject(rowClient("ClientCreated"))
                rowClient("ClientCustomDate1") = ResetTimeObject(rowClient("ClientCustomDate1"))
                rowClient("ClientCustomDate2") = ResetTimeObject(rowClient("ClientCustomDate2"))
                rowClient("MedicareDetailsLastVerifiedDate") = ResetTimeObject(rowClient("MedicareDetailsLastVerifiedDate"))
            End If

            ' An added row has no Original version, and reading DataRowVersion.Original on it
            ' would throw. Every other state, including Deleted, still has one and takes this
            ' branch.
            If Not rowClient.RowState = DataRowState.Added Then
                m__MailingListOriginal = rowClient("MailingList", DataRowVersion.Original)
                m__DeceasedOriginal = rowClient("Deceased", DataRowVersion.Original)
                m__PrivacyFormSignedOriginal = rowClient("PrivacyFormSigned", DataRowVersion.Original)
                m__AppointmentQtyOnLoadOriginal = rowClient("AppointmentQtyOnLoad", DataRowVersion.Original)
                m__FriendlyClientIDOriginal = rowClient("FriendlyClientID", DataRowVersion.Original)
                m__FirstNameOriginal = rowClient("FirstName", DataRowVersion.Original)
                m__LastNameOriginal = rowClient("LastName", DataRowVersion.Original)
                m__PreferredNameOriginal = rowClient("PreferredName", DataRowVersion.Original)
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
                ' For an added row the current values serve as the originals, so each
                ' m__...Original field is filled whatever the row state.
                m__MailingListOriginal = rowClient("MailingList")
                m__DeceasedOriginal = rowClient("Deceased")
                m__PrivacyFormSignedOriginal = rowClient("PrivacyFormSigned")
                m__AppointmentQtyOnLoadOriginal = rowClient("AppointmentQtyOnLoad")
                m__FriendlyClientIDOriginal = rowClient("FriendlyClientID")
                m__FirstNameOriginal = rowClient("FirstName")
                m__LastNameOriginal = rowClient("LastName")
                m__PreferredNameOriginal = rowClient("PreferredName")
                m__DateOfBirthOriginal = rowClient("DateOfBirth")
                m__NotesOriginal = rowClient("Notes")
                m__HealthFundMemberIDOriginal = rowClient("HealthFundMemberID")
                m__MedicareNoOriginal = rowClient("MedicareNo")
                m__MedicareExpiryOriginal = rowClient("MedicareExpiry")
                m__SMS_ReminderOriginal = rowClient("SMS_Reminder")
                m__Email_ReminderOriginal = rowClient("Email_Reminder")
                m__Phone_ReminderOriginal = rowClient("Phone_Reminder")
                m__ClientLastUpdatedOriginal = rowClient("ClientLastUpdated")
                m__ClientCreatedOriginal = rowClient("ClientCreated")
                m__ClientPractitionerIDOriginal = rowClient("ClientPractitionerID")
                m__OccupationDetailsOriginal = rowClient("OccupationDetails")
                m__GenderOriginal = rowClient("Gender")
                m__ThirdPartyBillableGUIDOriginal = rowClient("ThirdPartyBillableGUID")
                m__ClientCustomText1Original = rowClient("ClientCustomText1")
                m__ClientCustomText2Original = rowClient("ClientCustomText2")
                m__ClientCustomCheck1Original = rowClient("ClientCustomCheck1")
                m__ClientCustomCheck2Original = rowClient("ClientCustomCheck2")
                m__ClientCustomCheck3Original = rowClient("ClientCustomCheck3")
                m__ClientCustomCheck4Original = rowClient("ClientCustomCheck4")
                m__ClientCustomCheck5Original = rowClient("ClientCustomCheck5")
                m__ClientCustomDate1Original = rowClient("ClientCustomDate1")
                m__ClientCustomDate2Original = rowClient("ClientCustomDate2")
                m__MedicareReferenceNumberOriginal = rowClient("MedicareReferenceNumber")
                m__MedicareDetailsLastVerifiedDateOriginal = rowClient("MedicareDetailsLastVerifiedDate")
                m__RedFlagOriginal = rowClient("RedFlag")
                m__RedFlagNoteOriginal = rowClient("RedFlagNote")
                m__ClientEntryTypeIDOriginal = rowClient("ClientEntryTypeID")
                m__OccupationGUIDOriginal = rowClient("OccupationGUID")
                m__HealthFundGUIDOriginal = rowClient("HealthFundGUID")
                m__EthnicityGUIDOriginal = rowClient("EthnicityGUID")
                m__BenefitTypeGUIDOriginal = rowClient("BenefitTypeGUID")
                m__MaritalStatusGUIDOriginal = rowClient("MaritalStatusGUID")
                m__ClientLastUpdatedByOriginal = rowClient("ClientLastUpdatedBy")
                m__ClientCreatedByOriginal = rowClient("ClientCreatedBy")
                m__ClientTitleGUIDOriginal = rowClient("ClientTitleGUID")
                m__PreferredPaymentTypeGUIDOriginal = rowClient("PreferredPaymentTypeGUID")
            End If

            ' _Gxremove records the deletion before rowClient is replaced, because the clone no
            ' longer reports the Deleted state. The clone lets the following steps read the
            ' deleted row's column values through rowClient.
            _Gxremove = rowClient.RowState = DataRowState.Deleted
            If _Gxremove Then
                rowClient = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClient), ClientDetailsDataSet.ClientRow)
            End If

        End Sub
#Region "Row Functions"

        ''' <summary>
        ''' Fills the calculated columns of rowClient from its own values and from lookups keyed on
        ''' ClientGUID. It also sets ClientTitle from the Titles table without raising errors for a
        ''' missing title.
        ''' </summary>
        Private Sub LoadClient()

            ' Attended appointments come from a separate query on ClientGUID, so they reflect the
            ' database at load time rather than any value stored in the row.
            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)

            ' AppointmentQty is set only when both parts are non-null, for example 3 attended plus
            ' 5 on load gives 8. If either part is null, AppointmentQty keeps whatever value it
            ' already had.
            If (Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull) Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If

            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)

            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)


            ' For FirstName "Ann" and LastName "Lee" these produce "Lee, Ann" and "Ann Lee".
            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName

            If Not rowClient.IsDateOfBirthNull Then
                ' Age is measured against Date.Now, so the same row yields a different ClientAge
                ' depending on when it is loaded. A null DateOfBirth leaves ClientAge untouched.
                rowClient.ClientAge = Age(rowClient.DateOfBirth, Date.Now)
            End If

            If Not rowClient.IsClientTitleGUIDNull Then

                Dim cmd2 As ReadWriteCommand
                Dim rdr2 As IDataReader

                ' The SQL uses a positional ? placeholder, so the parameter is matched by index 0
                ' rather than by its name.
                cmd2 = connDefault.GetNewCommand("SELECT [Title] AS ClientTitle FROM [Titles] WHERE [TitleGUID] = ? ", False)

                ' The parameter is added only when the command has none, so a command that already
                ' carries it does not receive a second one.
                If cmd2.IDbCommand.Parameters.Count = 0 Then
                    cmd2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If

                cmd2.SetParameter(0, rowClient("ClientTitleGUID"))
                rdr2 = cmd2.FetchData()

                ' When no Titles row matches, ClientTitle is left as it was rather than cleared;
                ' the reader is closed in both cases.
                If (cmd2.HasMoreRows) Then
                    rowClient("ClientTitle") = dsDefault.Db.GetString(rdr2, 0)
                End If

                rdr2.Close()

            Else
                ' A null title reference always clears ClientTitle, so a stale title cannot
                ' survive after the reference is removed.
                rowClient("ClientTitle") = Convert.DBNull
            End If

        End Sub
        ''' <summary>
        ''' Recomputes the same derived columns as LoadClient but leaves ClientTitle untouched, so
        ''' no Titles query is issued here.
        ''' </summary>
        Private Sub OnLoadActionsClient()

            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)

            If (Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull) Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If

            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)

            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)


            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName

            If Not rowClient.IsDateOfBirthNull Then
                rowClient.ClientAge = Age(rowClient.DateOfBirth, Date.Now)
            End If

        End Sub
        ''' <summary>
        ''' Recomputes the derived columns like LoadClient, then validates references before the row
        ''' is accepted. It throws TitlesForeignKeyNotFoundException for a non-empty title GUID with
        ''' no matching Titles row, and EmptyNotAllowedException when ClientGUID is Guid.Empty.
        ''' </summary>
        Private Sub CheckExtendedTableClient()

            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)

            If (Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull) Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If

            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)

            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)


            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName

            If Not rowClient.IsDateOfBirthNull Then
                rowClient.ClientAge = Age(rowClient.DateOfBirth, Date.Now)
            End If

            If Not rowClient.IsClientTitleGUIDNull Then

                Dim cmd2 As ReadWriteCommand
                Dim rdr2 As IDataReader

                cmd2 = connDefault.GetNewCommand("SELECT [Title] AS ClientTitle FROM [Titles] WHERE [TitleGUID] = ? ", False)

                If cmd2.IDbCommand.Parameters.Count = 0 Then
                    cmd2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If

                cmd2.SetParameter(0, rowClient("ClientTitleGUID"))
                rdr2 = cmd2.FetchData()

                ' A missing title raises an error only for a non-empty GUID, so Guid.Empty is
                ' treated as "no title" and falls through with the reader positioned on no row.
                If Not (cmd2.HasMoreRows) Then
                    If Not rowClient.ClientTitleGUID.Equals(Guid.Empty) Then
                        ' The reader is closed before throwing because the normal close further
                        ' down is never reached on this path.
                        rdr2.Close()
                        ' The message is built with the invariant culture from the "inex" resource
                        ' string, with the localized "Titles" table name inserted into it.
                        Throw New TitlesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Titles")))

                    End If
                End If

                ' Any exception from reading column 0, as in the Guid.Empty case where no row was
                ' found, sets ClientTitle to DBNull instead of propagating.
                Try
                    rowClient("ClientTitle") = dsDefault.Db.GetString(rdr2, 0)
                Catch ex As Exception
                    rowClient("ClientTitle") = Convert.DBNull
                End Try
                ' This close is skipped only on the throw path above, which closes the reader
                ' itself.
                rdr2.Close()

            Else
                ' A null title reference clears ClientTitle, the same as in LoadClient.
                rowClient("ClientTitle") = Convert.DBNull
            End If

            ' The empty ClientGUID check runs last, so the appointment and title queries have
            ' already run with the empty GUID before the exception is raised.
            If Guid.Empty.Equals(rowClient.ClientGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
            End If

        End Sub

#End Region


    End Class
End Namespace
