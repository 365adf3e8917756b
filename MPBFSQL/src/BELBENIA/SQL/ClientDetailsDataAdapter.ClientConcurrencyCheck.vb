' Checks, before a write of a Client, that the stored row still matches the values read when the
' client was loaded. The private method skips inserts and reads the row by ClientGUID under an
' update lock. It compares each column with its m__...Original field and throws a locked or
' changed exception when the check fails. It relies on state shared across the partial class:
' Gx_mode, connDefault, dsDefault, rowClient, the original-value fields and _Condition.
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports System.Runtime.CompilerServices
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQL
   Partial Public Class ClientDetailsDataAdapter
   Implements System.Data.IDataAdapter, IClientDetailsDataAdapter
#Region "Database Objects Data Members"




   ''' <summary>
   ''' Column ordinals in the comparisons below follow the column order of the SELECT, 0 to 45.
   ''' Column 0 is the key and is used only to find the row. Adding, removing or reordering a
   ''' selected column shifts every later index, so the comparison list must be edited to match.
   ''' </summary>
   Private Sub CheckOptimisticConcurrencyClient()

      ' An insert has no stored row to compare against, so there is nothing to check.
      If Gx_mode = StatementType.Insert Then
         Return
      End If

      Dim rc As ReadWriteCommand

      ' The SQL Server UPDLOCK hint takes an update lock on the row it reads. The lock lasts until
      ' the enclosing transaction ends, so a competing writer cannot slip in between this check
      ' and the write that follows in the same transaction.
      rc = connDefault.GetCommand("SELECT [ClientGUID], [MailingList], [Deceased], [PrivacyFormSigned], [AppointmentQtyOnLoad], [FriendlyClientID], [FirstName], [LastName], [PreferredName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], " + _
             "[Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], " + _
             "[ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], " + _
             "[MaritalStatusGUID], [ClientLastUpdatedBy] AS ClientLastUpdatedBy, [ClientCreatedBy] AS ClientCreatedBy, [ClientTitleGUID] AS ClientTitleGUID, [PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " + _
             "FROM [Client] WITH (UPDLOCK) WHERE [ClientGUID] = @ClientGUID ", False)


      'Condition for concurrency check

      If rc.IDbCommand.Parameters.Count = 0 Then
         ' The command may be handed back already prepared, so the parameter is created only when
         ' missing, and its value is set fresh on every call.
         rc.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
      End If
      ' Parameter 0 is the only parameter and takes the key of the row being written.
      rc.SetParameterGuid(0, rowClient("ClientGUID"))


      'Field comparison

      Dim dr As System.Data.IDataReader

      dr = rc.FetchData

      ' The reader is closed before throwing so the connection is not left with an open reader.
      If rc.Locked Then
         dr.Close()
         Throw New ClientDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Client")))
      End If
      ' _Condition is reset here so a mismatch found on an earlier call cannot carry over. It then
      ' carries any mismatch through the chained blocks below.
      _Condition = False

      ' A missing row, for example one deleted by another session, counts as a change. Because
      ' OrElse short-circuits, no column getter runs on an empty reader. It also means each later
      ' block stops at _Condition as soon as one mismatch is found.
      If Not rc.HasMoreRows OrElse
         Not m__MailingListOriginal.Equals(dsDefault.Db.GetBoolean(dr, 1)) OrElse
         Not m__DeceasedOriginal.Equals(dsDefault.Db.GetBoolean(dr, 2)) OrElse
         Not m__PrivacyFormSignedOriginal.Equals(dsDefault.Db.GetBoolean(dr, 3)) OrElse
         Not m__AppointmentQtyOnLoadOriginal.Equals(dsDefault.Db.GetInt32(dr, 4)) OrElse
         Not StringUtil.ObjectStringEquals(m__FriendlyClientIDOriginal, dsDefault.Db.GetString(dr, 5)) Then
         _Condition = True
      End If

      ' First and last names, like the other trimmed columns below, lose trailing spaces from the
      ' database before comparing. For example, a stored "Ann   " matches an original "Ann" and is
      ' not treated as a change.
      If _Condition OrElse
         Not StringUtil.ObjectStringEquals(m__FirstNameOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 6))) OrElse
         Not StringUtil.ObjectStringEquals(m__LastNameOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 7))) OrElse
         Not StringUtil.ObjectStringEquals(m__PreferredNameOriginal, dsDefault.Db.GetString(dr, 8)) OrElse
         Not DateTimeUtil.ObjectDateEquals(m__DateOfBirthOriginal, dsDefault.Db.GetDateTime(dr, 9)) OrElse
         Not StringUtil.ObjectStringEquals(m__NotesOriginal, dsDefault.Db.GetString(dr, 10)) Then
         _Condition = True
      End If

      If _Condition OrElse
         Not StringUtil.ObjectStringEquals(m__HealthFundMemberIDOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 11))) OrElse
         Not StringUtil.ObjectStringEquals(m__MedicareNoOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 12))) OrElse
         Not StringUtil.ObjectStringEquals(m__MedicareExpiryOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 13))) OrElse
         Not m__SMS_ReminderOriginal.Equals(dsDefault.Db.GetBoolean(dr, 14)) OrElse
         Not m__Email_ReminderOriginal.Equals(dsDefault.Db.GetBoolean(dr, 15)) Then
         _Condition = True
      End If

      If _Condition OrElse
         Not m__Phone_ReminderOriginal.Equals(dsDefault.Db.GetBooleanNE(dr, 16)) OrElse
         Not DateTimeUtil.ObjectDateTimeEquals(m__ClientLastUpdatedOriginal, dsDefault.Db.GetDateTime(dr, 17)) OrElse
         Not DateTimeUtil.ObjectDateEquals(m__ClientCreatedOriginal, dsDefault.Db.GetDateTime(dr, 18)) OrElse
         Not m__ClientPractitionerIDOriginal.Equals(dsDefault.Db.GetInt32(dr, 19)) OrElse
         Not StringUtil.ObjectStringEquals(m__OccupationDetailsOriginal, dsDefault.Db.GetString(dr, 20)) Then
         _Condition = True
      End If

      If _Condition OrElse
         Not StringUtil.ObjectStringEquals(m__GenderOriginal, dsDefault.Db.GetString(dr, 21)) OrElse
         Not m__ThirdPartyBillableGUIDOriginal.Equals(dsDefault.Db.GetGuid(dr, 22)) OrElse
         Not StringUtil.ObjectStringEquals(m__ClientCustomText1Original, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 23))) OrElse
         Not StringUtil.ObjectStringEquals(m__ClientCustomText2Original, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 24))) OrElse
         Not m__ClientCustomCheck1Original.Equals(dsDefault.Db.GetBoolean(dr, 25)) Then
         _Condition = True
      End If

      If _Condition OrElse
         Not m__ClientCustomCheck2Original.Equals(dsDefault.Db.GetBoolean(dr, 26)) OrElse
         Not m__ClientCustomCheck3Original.Equals(dsDefault.Db.GetBoolean(dr, 27)) OrElse
         Not m__ClientCustomCheck4Original.Equals(dsDefault.Db.GetBoolean(dr, 28)) OrElse
         Not m__ClientCustomCheck5Original.Equals(dsDefault.Db.GetBoolean(dr, 29)) OrElse
         Not DateTimeUtil.ObjectDateEquals(m__ClientCustomDate1Original, dsDefault.Db.GetDateTime(dr, 30)) Then
         _Condition = True
      End If

      If _Condition OrElse
         Not DateTimeUtil.ObjectDateEquals(m__ClientCustomDate2Original, dsDefault.Db.GetDateTime(dr, 31)) OrElse
         Not m__MedicareReferenceNumberOriginal.Equals(dsDefault.Db.GetInt32(dr, 32)) OrElse
         Not DateTimeUtil.ObjectDateEquals(m__MedicareDetailsLastVerifiedDateOriginal, dsDefault.Db.GetDateTime(dr, 33)) OrElse
         Not m__RedFlagOriginal.Equals(dsDefault.Db.GetBoolean(dr, 34)) OrElse
         Not StringUtil.ObjectStringEquals(m__RedFlagNoteOriginal, dsDefault.Db.GetString(dr, 35)) Then
         _Condition = True
      End If

      If _Condition OrElse
         Not m__ClientEntryTypeIDOriginal.Equals(dsDefault.Db.GetInt32(dr, 36)) OrElse
         Not m__OccupationGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(dr, 37)) OrElse
         Not m__HealthFundGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(dr, 38)) OrElse
         Not m__EthnicityGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(dr, 39)) OrElse
         Not m__BenefitTypeGUIDOriginal.Equals(dsDefault.Db.GetGuid(dr, 40)) Then
         _Condition = True
      End If

      ' The last block throws instead of only setting the flag. A mismatch found in any earlier
      ' block reaches here as _Condition = True, so every difference ends in the same exception.
      If _Condition OrElse
         Not m__MaritalStatusGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(dr, 41)) OrElse
         Not m__ClientLastUpdatedByOriginal.Equals(dsDefault.Db.GetInt32(dr, 42)) OrElse
         Not m__ClientCreatedByOriginal.Equals(dsDefault.Db.GetInt32(dr, 43)) OrElse
         Not m__ClientTitleGUIDOriginal.Equals(dsDefault.Db.GetGuid(dr, 44)) OrElse
         Not m__PreferredPaymentTypeGUIDOriginal.Equals(dsDefault.Db.GetGuid(dr, 45)) Then
         dr.Close()
         ' The message takes a localized "waschg" format and fills it with the localized table
         ' name for Client.
         Throw New ClientDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Client")))
      End If

      ' Reached only when every column matched, so the write can go ahead with the row still
      ' locked.
      dr.Close()

   End Sub
#End Region

End Class
End Namespace
