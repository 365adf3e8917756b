' Prepares one client row for saving and fills its computed columns. ReadRowClient derives the
' operation mode from the row state, normalizes the date columns of rows that are not deleted, and
' copies every column's pre-edit value into per-column fields; added rows have no pre-edit
' version, so their current values are copied instead. A deleted row is then replaced by a clone
' of its original values, so later steps can still read it. LoadClient, OnLoadActionsClient and
' CheckExtendedTableClient fill the appointment totals and dates, both name formats and the age
' from lookups keyed by ClientGUID, and the check variant also rejects an empty GUID. The public
' functions ending in Original return the values ReadRowClient captured for the current rowClient.
Imports MPBF
Imports vellaLix.MPBF.Util
Imports System.Data.SqlServerCe
Imports Deklarit.SQLCE.DataAdapterUtil
Imports Deklarit.SQLCE.StringUtil
Imports Deklarit.Security

Namespace MPBF.SQLCE
    Partial Public Class ClientDataAdapter
        Implements System.Data.IDataAdapter, IClientDataAdapter
  
#Region "Declarations"
  
#End Region
  
  
  
#Region "Read Procedures"
    Private Sub ReadRowClient()
      ' The mode comes from the row state, so rowClient must already point at the row being
      ' processed before this runs.
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClient.RowState)
      ' Deleted rows are skipped because ADO.NET throws when the current version of a deleted
      ' DataRow is read or written. Only Added, Modified and Unchanged rows reach the
      ' normalization below.
      If (rowClient.RowState <> DataRowState.Deleted) Then
      ' Each assignment writes the result back into the current version only; the Original version
      ' keeps whatever value it held before.
      rowClient.Item("DateOfBirth") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient.Item("DateOfBirth")) 'GX_Normalize2
      ' ClientLastUpdated is the only column here passed through ResetMillisecondsObject rather
      ' than ResetTimeObject, so it is normalized differently from the other dates in this block.
      ' A change to that choice affects the value that is saved and the value that later code
      ' compares.
      rowClient.Item("ClientLastUpdated") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowClient.Item("ClientLastUpdated")) 'GX_Normalize2
      rowClient.Item("ClientCreated") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient.Item("ClientCreated")) 'GX_Normalize2
      rowClient.Item("ClientCustomDate1") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient.Item("ClientCustomDate1")) 'GX_Normalize2
      rowClient.Item("ClientCustomDate2") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient.Item("ClientCustomDate2")) 'GX_Normalize2
      rowClient.Item("MedicareDetailsLastVerifiedDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowClient.Item("MedicareDetailsLastVerifiedDate")) 'GX_Normalize2
      End If
      ' Reading DataRowVersion.Original on an Added row throws in ADO.NET, because such a row has
      ' no original version. Added rows therefore take the Else branch.
      If (rowClient.RowState <> DataRowState.Added) Then
      ' Modified, Unchanged and Deleted rows read their pre-edit values here. For a Deleted row
      ' this is the only version that can be read. Because the normalization above touched only
      ' the current version, these original dates are not normalized, and a current date can
      ' differ from its original even when the user never edited it.
      m__AppointmentQtyOnLoadOriginal = rowClient.Item("AppointmentQtyOnLoad", System.Data.DataRowVersion.Original)
      m__MailingListOriginal = rowClient.Item("MailingList", System.Data.DataRowVersion.Original)
      m__DeceasedOriginal = rowClient.Item("Deceased", System.Data.DataRowVersion.Original)
      m__PrivacyFormSignedOriginal = rowClient.Item("PrivacyFormSigned", System.Data.DataRowVersion.Original)
      m__FirstNameOriginal = rowClient.Item("FirstName", System.Data.DataRowVersion.Original)
      m__LastNameOriginal = rowClient.Item("LastName", System.Data.DataRowVersion.Original)
      ' Example: if the stored original DateOfBirth carries a time of day, this field keeps it,
      ' while the current DateOfBirth has already been passed through ResetTimeObject.
      m__DateOfBirthOriginal = rowClient.Item("DateOfBirth", System.Data.DataRowVersion.Original)
      m__NotesOriginal = rowClient.Item("Notes", System.Data.DataRowVersion.Original)
      m__HealthFundMemberIDOriginal = rowClient.Item("HealthFundMemberID", System.Data.DataRowVersion.Original)
      m__MedicareNoOriginal = rowClient.Item("MedicareNo", System.Data.DataRowVersion.Original)
      m__MedicareExpiryOriginal = rowClient.Item("MedicareExpiry", System.Data.DataRowVersion.Original)
      m__SMS_ReminderOriginal = rowClient.Item("SMS_Reminder", System.Data.DataRowVersion.Original)
      m__Email_ReminderOriginal = rowClient.Item("Email_Reminder", System.Data.DataRowVersion.Original)
      m__Phone_ReminderOriginal = rowClient.Item("Phone_Reminder", System.Data.DataRowVersion.Original)
      m__ClientLastUpdatedOriginal = rowClient.Item("ClientLastUpdated", System.Data.DataRowVersion.Original)
      m__ClientCreatedOriginal = rowClient.Item("ClientCreated", System.Data.DataRowVersion.Original)
      ' Each field is typed As Object and receives DBNull.Value when the column is null, so code
      ' that reads these fields must handle DBNull and not only Nothing.
      m__ClientPractitionerIDOriginal = rowClient.Item("ClientPractitionerID", System.Data.DataRowVersion.Original)
      m__OccupationDetailsOriginal = rowClient.Item("OccupationDetails", System.Data.DataRowVersion.Original)
      m__GenderOriginal = rowClient.Item("Gender", System.Data.DataRowVersion.Original)
      m__ThirdPartyBillableGUIDOriginal = rowClient.Item("ThirdPartyBillableGUID", System.Data.DataRowVersion.Original)
      m__ClientCustomText1Original = rowClient.Item("ClientCustomText1", System.Data.DataRowVersion.Original)
      m__ClientCustomText2Original = rowClient.Item("ClientCustomText2", System.Data.DataRowVersion.Original)
      m__ClientCustomCheck1Original = rowClient.Item("ClientCustomCheck1", System.Data.DataRowVersion.Original)
      m__ClientCustomCheck2Original = rowClient.Item("ClientCustomCheck2", System.Data.DataRowVersion.Original)
      m__ClientCustomCheck3Original = rowClient.Item("ClientCustomCheck3", System.Data.DataRowVersion.Original)
      m__ClientCustomCheck4Original = rowClient.Item("ClientCustomCheck4", System.Data.DataRowVersion.Original)
      m__ClientCustomCheck5Original = rowClient.Item("ClientCustomCheck5", System.Data.DataRowVersion.Original)
      m__ClientCustomDate1Original = rowClient.Item("ClientCustomDate1", System.Data.DataRowVersion.Original)
      m__ClientCustomDate2Original = rowClient.Item("ClientCustomDate2", System.Data.DataRowVersion.Original)
      m__MedicareReferenceNumberOriginal = rowClient.Item("MedicareReferenceNumber", System.Data.DataRowVersion.Original)
      m__MedicareDetailsLastVerifiedDateOriginal = rowClient.Item("MedicareDetailsLastVerifiedDate", System.Data.DataRowVersion.Original)
      m__FriendlyClientIDOriginal = rowClient.Item("FriendlyClientID", System.Data.DataRowVersion.Original)
      m__PreferredNameOriginal = rowClient.Item("PreferredName", System.Data.DataRowVersion.Original)
      m__RedFlagOriginal = rowClient.Item("RedFlag", System.Data.DataRowVersion.Original)
      m__RedFlagNoteOriginal = rowClient.Item("RedFlagNote", System.Data.DataRowVersion.Original)
      m__ClientEntryTypeIDOriginal = rowClient.Item("ClientEntryTypeID", System.Data.DataRowVersion.Original)
      m__OccupationGUIDOriginal = rowClient.Item("OccupationGUID", System.Data.DataRowVersion.Original)
      m__HealthFundGUIDOriginal = rowClient.Item("HealthFundGUID", System.Data.DataRowVersion.Original)
      m__EthnicityGUIDOriginal = rowClient.Item("EthnicityGUID", System.Data.DataRowVersion.Original)
      m__BenefitTypeGUIDOriginal = rowClient.Item("BenefitTypeGUID", System.Data.DataRowVersion.Original)
      m__MaritalStatusGUIDOriginal = rowClient.Item("MaritalStatusGUID", System.Data.DataRowVersion.Original)
      m__ClientLastUpdatedByOriginal = rowClient.Item("ClientLastUpdatedBy", System.Data.DataRowVersion.Original)
      m__ClientCreatedByOriginal = rowClient.Item("ClientCreatedBy", System.Data.DataRowVersion.Original)
      m__ClientTitleGUIDOriginal = rowClient.Item("ClientTitleGUID", System.Data.DataRowVersion.Original)
      m__PreferredPaymentTypeGUIDOriginal = rowClient.Item("PreferredPaymentTypeGUID", System.Data.DataRowVersion.Original)
      Else
      ' For an Added row the current value stands in as the original. A comparison of any of these
      ' fields with the current value therefore shows no change for a new row, and its dates
      ' already carry the normalization applied above.
      m__AppointmentQtyOnLoadOriginal = rowClient.Item("AppointmentQtyOnLoad") 'GX_Normalize
      m__MailingListOriginal = rowClient.Item("MailingList") 'GX_Normalize
      m__DeceasedOriginal = rowClient.Item("Deceased") 'GX_Normalize
      m__PrivacyFormSignedOriginal = rowClient.Item("PrivacyFormSigned") 'GX_Normalize
      m__FirstNameOriginal = rowClient.Item("FirstName") 'GX_Normalize
      m__LastNameOriginal = rowClient.Item("LastName") 'GX_Normalize
      m__DateOfBirthOriginal = rowClient.Item("DateOfBirth") 'GX_Normalize
      m__NotesOriginal = rowClient.Item("Notes") 'GX_Normalize
      m__HealthFundMemberIDOriginal = rowClient.Item("HealthFundMemberID") 'GX_Normalize
      m__MedicareNoOriginal = rowClient.Item("MedicareNo") 'GX_Normalize
      m__MedicareExpiryOriginal = rowClient.Item("MedicareExpiry") 'GX_Normalize
      m__SMS_ReminderOriginal = rowClient.Item("SMS_Reminder") 'GX_Normalize
      m__Email_ReminderOriginal = rowClient.Item("Email_Reminder") 'GX_Normalize
      m__Phone_ReminderOriginal = rowClient.Item("Phone_Reminder") 'GX_Normalize
      m__ClientLastUpdatedOriginal = rowClient.Item("ClientLastUpdated") 'GX_Normalize
      m__ClientCreatedOriginal = rowClient.Item("ClientCreated") 'GX_Normalize
      m__ClientPractitionerIDOriginal = rowClient.Item("ClientPractitionerID") 'GX_Normalize
      m__OccupationDetailsOriginal = rowClient.Item("OccupationDetails") 'GX_Normalize
      m__GenderOriginal = rowClient.Item("Gender") 'GX_Normalize
      m__ThirdPartyBillableGUIDOriginal = rowClient.Item("ThirdPartyBillableGUID") 'GX_Normalize
      m__ClientCustomText1Original = rowClient.Item("ClientCustomText1") 'GX_Normalize
      m__ClientCustomText2Original = rowClient.Item("ClientCustomText2") 'GX_Normalize
      m__ClientCustomCheck1Original = rowClient.Item("ClientCustomCheck1") 'GX_Normalize
      m__ClientCustomCheck2Original = rowClient.Item("ClientCustomCheck2") 'GX_Normalize
      m__ClientCustomCheck3Original = rowClient.Item("ClientCustomCheck3") 'GX_Normalize
      m__ClientCustomCheck4Original = rowClient.Item("ClientCustomCheck4") 'GX_Normalize
      m__ClientCustomCheck5Original = rowClient.Item("ClientCustomCheck5") 'GX_Normalize
      ' These custom dates were normalized above, so the values stored for an added row match what
      ' the row now holds.
      m__ClientCustomDate1Original = rowClient.Item("ClientCustomDate1") 'GX_Normalize
      m__ClientCustomDate2Original = rowClient.Item("ClientCustomDate2") 'GX_Normalize
      m__MedicareReferenceNumberOriginal = rowClient.Item("MedicareReferenceNumber") 'GX_Normalize
      m__MedicareDetailsLastVerifiedDateOriginal = rowClient.Item("MedicareDetailsLastVerifiedDate") 'GX_Normalize
      m__FriendlyClientIDOriginal = rowClient.Item("FriendlyClientID") 'GX_Normalize
      m__PreferredNameOriginal = rowClient.Item("PreferredName") 'GX_Normalize
      m__RedFlagOriginal = rowClient.Item("RedFlag") 'GX_Normalize
      m__RedFlagNoteOriginal = rowClient.Item("RedFlagNote") 'GX_Normalize
      m__ClientEntryTypeIDOriginal = rowClient.Item("ClientEntryTypeID") 'GX_Normalize
      m__OccupationGUIDOriginal = rowClient.Item("OccupationGUID") 'GX_Normalize
      m__HealthFundGUIDOriginal = rowClient.Item("HealthFundGUID") 'GX_Normalize
      m__EthnicityGUIDOriginal = rowClient.Item("EthnicityGUID") 'GX_Normalize
      m__BenefitTypeGUIDOriginal = rowClient.Item("BenefitTypeGUID") 'GX_Normalize
      m__MaritalStatusGUIDOriginal = rowClient.Item("MaritalStatusGUID") 'GX_Normalize
      m__ClientLastUpdatedByOriginal = rowClient.Item("ClientLastUpdatedBy") 'GX_Normalize
      m__ClientCreatedByOriginal = rowClient.Item("ClientCreatedBy") 'GX_Normalize
      m__ClientTitleGUIDOriginal = rowClient.Item("ClientTitleGUID") 'GX_Normalize
      m__PreferredPaymentTypeGUIDOriginal = rowClient.Item("PreferredPaymentTypeGUID") 'GX_Normalize
      End If
      ' The flag records that the row is being removed. It must be set before the next step,
      ' because rowClient is reassigned to a clone whose row state need not be Deleted.
      _Gxremove = (rowClient.RowState = DataRowState.Deleted)
      If (_Gxremove) Then
      ' rowClient now refers to the row that CloneOriginalDataRow returns, built from the deleted
      ' row's original values. Later steps that read rowClient's default version work on this
      ' object and do not throw on the deleted row; writes to it do not reach the deleted row in
      ' the table.
      rowClient = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClient), ClientDataSet.ClientRow)
      End If
    End Sub
    
#End Region
  
  
  
#Region "Update, AfterCopy and Delete Procedures"
    'Lleva GUID
    '------------------------------------------------------------------------
    Private Sub LoadClient()
    ' The cancelled and attended counts come from lookups by ClientGUID, so ClientGUID must be set
    ' before this runs. The same sequence is repeated in OnLoadActionsClient and
    ' CheckExtendedTableClient, so a change to any derived column must be made in all three.
    rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
    rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
    ' AppointmentQty is computed only when both inputs are non-null; otherwise it keeps its
    ' earlier value. Example: 12 attended plus an AppointmentQtyOnLoad of 3 gives an
    ' AppointmentQty of 15.
    If (Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull) Then
    rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
    End If
    ' First and last appointment dates are also looked up by ClientGUID, so they reflect the
    ' appointment data at the time of the call and not when the row was loaded.
    rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
    rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
    ' Example: FirstName "Jane" and LastName "Doe" give "Doe, Jane" here and "Jane Doe" on the
    ' next line.
    rowClient.ClientLastFirstName = rowClient.LastName + ", " + rowClient.FirstName
    rowClient.ClientFirstLastName = rowClient.FirstName + " " + rowClient.LastName
    If Not rowClient.IsDateOfBirthNull Then
    ' The age is measured against DateTime.Now, so the same row yields a different ClientAge on a
    ' later day. When DateOfBirth is null, ClientAge is left as it was.
    rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
    End If
    End Sub
    
    'Lleva GUID
    '------------------------------------------------------------------------
    Private Sub OnLoadActionsClient()
    ' Same derivation as LoadClient: counts, AppointmentQty when both inputs are non-null, first
    ' and last appointment dates, both name formats, and the age when DateOfBirth is set.
    rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
    rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
    If (Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull) Then
    ' Example: 4 attended plus an AppointmentQtyOnLoad of 0 gives an AppointmentQty of 4. A null
    ' on either side leaves AppointmentQty unchanged.
    rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
    End If
    rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
    rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
    rowClient.ClientLastFirstName = rowClient.LastName + ", " + rowClient.FirstName
    rowClient.ClientFirstLastName = rowClient.FirstName + " " + rowClient.LastName
    If Not rowClient.IsDateOfBirthNull Then
    ' Computed from the current time, as in LoadClient, so the result changes with the day it
    ' runs.
    rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
    End If
    End Sub
    
    'Lleva GUID
    '------------------------------------------------------------------------
    Private Sub CheckExtendedTableClient()
    ' Repeats the derivation in LoadClient and then validates the key. The lookups run before the
    ' key check, so they execute even when ClientGUID is empty and the method is about to throw.
    rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
    rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
    If (Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull) Then
    ' Example: 7 attended plus an AppointmentQtyOnLoad of 2 gives an AppointmentQty of 9.
    rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
    End If
    rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
    rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
    rowClient.ClientLastFirstName = rowClient.LastName + ", " + rowClient.FirstName
    rowClient.ClientFirstLastName = rowClient.FirstName + " " + rowClient.LastName
    If Not rowClient.IsDateOfBirthNull Then
    rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
    End If
    ' Guid.Empty is rejected because the appointment lookups above and the row's identity rely on
    ' ClientGUID. A row whose GUID was never assigned fails at this point.
    If System.Guid.Empty.Equals(rowClient.ClientGUID) Then
    ' The message text comes from the "notnullempty" resource, with "Client GUID" filled into its
    ' first placeholder. EmptyNotAllowedException leaves the method without any further change to
    ' rowClient.
    Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
    End If
    End Sub
    
    
#End Region
  
  
  
#Region "Transaction Storage Methods"
    'GX_Infrastructure
    Public Function _AppointmentQtyOnLoadOriginal() As System.Object
      ' Each accessor in this region returns the field ReadRowClient filled for the current row.
      ' The result is the pre-edit value for Modified, Unchanged and Deleted rows, the current
      ' value for Added rows, and DBNull.Value when the column was null.
      Return m__AppointmentQtyOnLoadOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _MailingListOriginal() As System.Object
      Return m__MailingListOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _DeceasedOriginal() As System.Object
      Return m__DeceasedOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _PrivacyFormSignedOriginal() As System.Object
      Return m__PrivacyFormSignedOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _FirstNameOriginal() As System.Object
      Return m__FirstNameOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _LastNameOriginal() As System.Object
      Return m__LastNameOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _DateOfBirthOriginal() As System.Object
      ' For a row that was not added, this is the stored DateOfBirth before ResetTimeObject was
      ' applied, so it can differ from the current value in its time part.
      Return m__DateOfBirthOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _NotesOriginal() As System.Object
      Return m__NotesOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _HealthFundMemberIDOriginal() As System.Object
      Return m__HealthFundMemberIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _MedicareNoOriginal() As System.Object
      Return m__MedicareNoOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _MedicareExpiryOriginal() As System.Object
      Return m__MedicareExpiryOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _SMS_ReminderOriginal() As System.Object
      Return m__SMS_ReminderOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _Email_ReminderOriginal() As System.Object
      Return m__Email_ReminderOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _Phone_ReminderOriginal() As System.Object
      Return m__Phone_ReminderOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientLastUpdatedOriginal() As System.Object
      ' For a row that was not added, this returns the ClientLastUpdated value held before
      ' ResetMillisecondsObject was applied to the current version.
      Return m__ClientLastUpdatedOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCreatedOriginal() As System.Object
      Return m__ClientCreatedOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientPractitionerIDOriginal() As System.Object
      Return m__ClientPractitionerIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _OccupationDetailsOriginal() As System.Object
      Return m__OccupationDetailsOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _GenderOriginal() As System.Object
      Return m__GenderOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ThirdPartyBillableGUIDOriginal() As System.Object
      ' GUID columns come back as Object, so callers must check for DBNull.Value before they cast
      ' the result to Guid.
      Return m__ThirdPartyBillableGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomText1Original() As System.Object
      Return m__ClientCustomText1Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomText2Original() As System.Object
      Return m__ClientCustomText2Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomCheck1Original() As System.Object
      Return m__ClientCustomCheck1Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomCheck2Original() As System.Object
      Return m__ClientCustomCheck2Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomCheck3Original() As System.Object
      Return m__ClientCustomCheck3Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomCheck4Original() As System.Object
      Return m__ClientCustomCheck4Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomCheck5Original() As System.Object
      Return m__ClientCustomCheck5Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomDate1Original() As System.Object
      Return m__ClientCustomDate1Original
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCustomDate2Original() As System.Object
      Return m__ClientCustomDate2Original
    End Function
    
    'GX_Infrastructure
    Public Function _MedicareReferenceNumberOriginal() As System.Object
      Return m__MedicareReferenceNumberOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _MedicareDetailsLastVerifiedDateOriginal() As System.Object
      ' Like the other date accessors, this returns the value without normalization for rows that
      ' were not added and the normalized current value for added rows.
      Return m__MedicareDetailsLastVerifiedDateOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _FriendlyClientIDOriginal() As System.Object
      Return m__FriendlyClientIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _PreferredNameOriginal() As System.Object
      Return m__PreferredNameOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _RedFlagOriginal() As System.Object
      Return m__RedFlagOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _RedFlagNoteOriginal() As System.Object
      Return m__RedFlagNoteOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientEntryTypeIDOriginal() As System.Object
      Return m__ClientEntryTypeIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _OccupationGUIDOriginal() As System.Object
      Return m__OccupationGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _HealthFundGUIDOriginal() As System.Object
      Return m__HealthFundGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _EthnicityGUIDOriginal() As System.Object
      Return m__EthnicityGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _BenefitTypeGUIDOriginal() As System.Object
      Return m__BenefitTypeGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _MaritalStatusGUIDOriginal() As System.Object
      Return m__MaritalStatusGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientLastUpdatedByOriginal() As System.Object
      Return m__ClientLastUpdatedByOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientCreatedByOriginal() As System.Object
      Return m__ClientCreatedByOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _ClientTitleGUIDOriginal() As System.Object
      Return m__ClientTitleGUIDOriginal
    End Function
    
    'GX_Infrastructure
    Public Function _PreferredPaymentTypeGUIDOriginal() As System.Object
      ' The value comes from the last ReadRowClient call. If rowClient changes without another
      ' call, this still returns the value captured for the earlier row.
      Return m__PreferredPaymentTypeGUIDOriginal
    End Function
    
#End Region
    End Class

End Namespace
