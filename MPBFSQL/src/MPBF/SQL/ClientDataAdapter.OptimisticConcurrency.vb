' Before a Client row is updated or deleted, this re-reads the row with an update lock and
' compares each stored column with the value captured when the record was first loaded. It raises
' ClientDataLockedException when the command reports the row locked, and
' ClientDataChangedException when the row is gone or any compared column differs. The comparison
' is split into chained blocks that share the _Condition flag, so once one block finds a
' difference the later blocks neither read nor compare their columns. It relies on the
' m__...Original fields, rowClient, Gx_mode, connDefault and dsDefault being set by the
' surrounding class before it is called.
#If CONFIG = "Debug" Then
#Const DEBUGGING = 1
#End If
#If CONFIG = "ServerDebug" Then
#Const DEBUGGING = 1
#End If
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Text
Imports vellaLix.Dialogs
Imports vellaLix.Utils
Imports System.Resources
Imports vellaLix.My.Resources
Imports vellaLix.Config

Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

  Partial Public Class ClientDataAdapter
    Implements IDataAdapter
    Implements IClientDataAdapter

    ''' <summary>
    ''' When this is Insert the concurrency check is skipped entirely, since a new record has no
    ''' stored row to compare against.
    ''' </summary>
    ''' <summary>
    ''' These hold the values as first loaded, boxed as Object. Non-string fields are compared with
    ''' Equals, so each must be set before the check runs (Nothing.Equals throws
    ''' NullReferenceException). The boxed type must also match the reader getter's type: a boxed
    ''' Int64 5 does not Equal an Int32 5.
    ''' </summary>


    '
    ' Check for Client optimistic concurrency control
    '
    Private Sub CheckOptimisticConcurrencyClient()
      'Do not check for optimistic concurrency control on new records 
      If Gx_mode <> StatementType.Insert Then
        ' Column order here fixes the reader ordinals used below: ClientGUID is ordinal 0 and is
        ' only used to find the row, never compared, and the four aliased columns at the end are
        ' ordinals 42 to 45. Inserting or reordering a column means renumbering every GetX call.
        ' UPDLOCK makes SQL Server take an update lock on the matched row, so another writer
        ' cannot slip a change in between this check and the write that follows it.
        Dim cmdOptimisticCheck As ReadWriteCommand = connDefault.GetCommand(
                  "SELECT [ClientGUID], " & _
                  "[AppointmentQtyOnLoad], " & _
                  "[MailingList], " & _
                  "[Deceased], " & _
                  "[PrivacyFormSigned], " & _
                  "[FirstName], " & _
                  "[LastName], " & _
                  "[DateOfBirth], " & _
                  "[Notes], " & _
                  "[HealthFundMemberID], " & _
                  "[MedicareNo], " & _
                  "[MedicareExpiry], " & _
                  "[SMS_Reminder], " & _
                  "[Email_Reminder], " & _
                  "[Phone_Reminder], " & _
                  "[ClientLastUpdated], " & _
                  "[ClientCreated], " & _
                  "[ClientPractitionerID], " & _
                  "[OccupationDetails], " & _
                  "[Gender], " & _
                  "[ThirdPartyBillableGUID], " & _
                  "[ClientCustomText1], " & _
                  "[ClientCustomText2], " & _
                  "[ClientCustomCheck1], " & _
                  "[ClientCustomCheck2], " & _
                  "[ClientCustomCheck3], " & _
                  "[ClientCustomCheck4], " & _
                  "[ClientCustomCheck5], " & _
                  "[ClientCustomDate1], " & _
                  "[ClientCustomDate2], " & _
                  "[MedicareReferenceNumber], " & _
                  "[MedicareDetailsLastVerifiedDate], " & _
                  "[FriendlyClientID], " & _
                  "[PreferredName], " & _
                  "[RedFlag], " & _
                  "[RedFlagNote], " & _
                  "[ClientEntryTypeID], " & _
                  "[OccupationGUID], " & _
                  "[HealthFundGUID], " & _
                  "[EthnicityGUID], " & _
                  "[BenefitTypeGUID], " & _
                  "[MaritalStatusGUID], [ClientLastUpdatedBy] AS ClientLastUpdatedBy, [ClientCreatedBy] AS ClientCreatedBy, [ClientTitleGUID] AS ClientTitleGUID, [PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] WITH (UPDLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        ' The parameter is added only when the command has none, so a command object that already
        ' carries @ClientGUID is not given a duplicate, which would break the positional
        ' SetParameterGuid(0, ...) below.
        If cmdOptimisticCheck.IDbCommand.Parameters.Count = 0 Then
          cmdOptimisticCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        ' Index 0 is the single @ClientGUID parameter, and its value comes from the row being
        ' saved rather than from an Original field.
        cmdOptimisticCheck.SetParameterGuid(0, rowClient("ClientGUID"))
        ' The reader is closed explicitly on every exit path below, including both throws, because
        ' nothing else here disposes it.
        Dim readerOptimistic As IDataReader = cmdOptimisticCheck.FetchData
        'test if rowClient is locked 
        If cmdOptimisticCheck.Locked Then
            ' Close before throwing so the reader does not stay open on the connection after the
            ' exception leaves this method.
            readerOptimistic.Close()
            ' The message is built from resource strings with the invariant culture, and the table
            ' name comes from the separate tables resource manager.
            Throw New ClientDataAdapter.ClientDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture,
                  resourceManager.GetString("lock"), resourceManagerTables.GetString("Client")))
        End If
        ' _Condition becomes True as soon as one block finds a mismatch and then stays True, which
        ' short-circuits every later block through its leading Not _Condition AndAlso.
        _Condition = False
        ' A missing row counts as a change. Because OrElse short-circuits, the column getters are
        ' never called on an empty reader. Example: the row exists but stored MailingList is True
        ' while the loaded value was False; this block sets _Condition, and blocks two to seven
        ' read nothing.
        If Not cmdOptimisticCheck.HasMoreRows OrElse Not ( _
          m__AppointmentQtyOnLoadOriginal.Equals(dsDefault.Db.GetInt32(readerOptimistic, 1)) AndAlso _
          m__MailingListOriginal.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 2)) AndAlso _
          m__DeceasedOriginal.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 3)) AndAlso _
          m__PrivacyFormSignedOriginal.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 4)) AndAlso _
          StringUtil.ObjectStringEquals(m__FirstNameOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 5)))) _
              Then
          ' Set here for either cause, a missing row or a differing column; the final block cannot
          ' tell which.
          _Condition = True
        End If
        ' Notes at ordinal 8 is compared without right-trimming, while LastName,
        ' HealthFundMemberID and MedicareNo are trimmed first, so trailing spaces in Notes count
        ' as a difference.
        If Not _Condition AndAlso Not ( _
          StringUtil.ObjectStringEquals(m__LastNameOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 6))) AndAlso _
          DateTimeUtil.ObjectDateEquals(m__DateOfBirthOriginal, dsDefault.Db.GetDateTime(readerOptimistic, 7)) AndAlso _
          StringUtil.ObjectStringEquals(m__NotesOriginal, dsDefault.Db.GetString(readerOptimistic, 8)) AndAlso _
          StringUtil.ObjectStringEquals(m__HealthFundMemberIDOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 9))) AndAlso _
          StringUtil.ObjectStringEquals(m__MedicareNoOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 10)))) _
              Then
          ' Same flag as the first block, so a mismatch here also skips every block after it.
          _Condition = True
        End If
        ' MedicareExpiry is read and compared as a trimmed string, not as a date. Phone_Reminder
        ' is the only boolean read with GetBooleanNE. ClientLastUpdated uses the date-time
        ' comparison, whereas the other dates use ObjectDateEquals.
        If Not _Condition AndAlso Not ( _
          StringUtil.ObjectStringEquals(m__MedicareExpiryOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 11))) AndAlso _
          m__SMS_ReminderOriginal.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 12)) AndAlso _
          m__Email_ReminderOriginal.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 13)) AndAlso _
          m__Phone_ReminderOriginal.Equals(dsDefault.Db.GetBooleanNE(readerOptimistic, 14)) AndAlso _
          DateTimeUtil.ObjectDateTimeEquals(m__ClientLastUpdatedOriginal, dsDefault.Db.GetDateTime(readerOptimistic, 15))) _
              Then
          ' Later blocks still check _Condition first, so once this is True none of their columns
          ' are read.
          _Condition = True
        End If
        ' ThirdPartyBillableGUID is compared by Equals, so its Original field must hold a boxed
        ' Guid for a match.
        If Not _Condition AndAlso Not ( _
          DateTimeUtil.ObjectDateEquals(m__ClientCreatedOriginal, dsDefault.Db.GetDateTime(readerOptimistic, 16)) AndAlso _
          m__ClientPractitionerIDOriginal.Equals(dsDefault.Db.GetInt32(readerOptimistic, 17)) AndAlso _
          StringUtil.ObjectStringEquals(m__OccupationDetailsOriginal, dsDefault.Db.GetString(readerOptimistic, 18)) AndAlso _
          StringUtil.ObjectStringEquals(m__GenderOriginal, dsDefault.Db.GetString(readerOptimistic, 19)) AndAlso _
          m__ThirdPartyBillableGUIDOriginal.Equals(dsDefault.Db.GetGuid(readerOptimistic, 20))) _
              Then
          ' From here on, _Condition stays True until the final block throws.
          _Condition = True
        End If
        ' Both custom text columns are right-trimmed before the comparison.
        If Not _Condition AndAlso Not ( _
          StringUtil.ObjectStringEquals(m__ClientCustomText1Original, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 21))) AndAlso _
          StringUtil.ObjectStringEquals(m__ClientCustomText2Original, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(readerOptimistic, 22))) AndAlso _
          m__ClientCustomCheck1Original.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 23)) AndAlso _
          m__ClientCustomCheck2Original.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 24)) AndAlso _
          m__ClientCustomCheck3Original.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 25))) _
              Then
          ' A difference in any of the first three custom check boxes ends up in the same
          ' changed-data exception.
          _Condition = True
        End If
        ' The custom dates use the date-only comparison, and MedicareReferenceNumber is read as an
        ' Int32.
        If Not _Condition AndAlso Not ( _
          m__ClientCustomCheck4Original.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 26)) AndAlso _
          m__ClientCustomCheck5Original.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 27)) AndAlso _
          DateTimeUtil.ObjectDateEquals(m__ClientCustomDate1Original, dsDefault.Db.GetDateTime(readerOptimistic, 28)) AndAlso _
          DateTimeUtil.ObjectDateEquals(m__ClientCustomDate2Original, dsDefault.Db.GetDateTime(readerOptimistic, 29)) AndAlso _
          m__MedicareReferenceNumberOriginal.Equals(dsDefault.Db.GetInt32(readerOptimistic, 30))) _
              Then
          ' Skips the remaining blocks once set.
          _Condition = True
        End If
        ' FriendlyClientID, PreferredName and RedFlagNote are compared untrimmed.
        If Not _Condition AndAlso Not ( _
          DateTimeUtil.ObjectDateEquals(m__MedicareDetailsLastVerifiedDateOriginal, dsDefault.Db.GetDateTime(readerOptimistic, 31)) AndAlso _
          StringUtil.ObjectStringEquals(m__FriendlyClientIDOriginal, dsDefault.Db.GetString(readerOptimistic, 32)) AndAlso _
          StringUtil.ObjectStringEquals(m__PreferredNameOriginal, dsDefault.Db.GetString(readerOptimistic, 33)) AndAlso _
          m__RedFlagOriginal.Equals(dsDefault.Db.GetBoolean(readerOptimistic, 34)) AndAlso _
          StringUtil.ObjectStringEquals(m__RedFlagNoteOriginal, dsDefault.Db.GetString(readerOptimistic, 35))) _
              Then
          ' Same short-circuit as the earlier blocks.
          _Condition = True
        End If
        ' Three of these GUIDs are read with GetGuidNE and BenefitTypeGUID with GetGuid; the boxed
        ' Original values must match whatever each getter returns for Equals to hold.
        If Not _Condition AndAlso Not ( _
          m__ClientEntryTypeIDOriginal.Equals(dsDefault.Db.GetInt32(readerOptimistic, 36)) AndAlso _
           m__OccupationGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(readerOptimistic, 37)) AndAlso _
           m__HealthFundGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(readerOptimistic, 38)) AndAlso _
           m__EthnicityGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(readerOptimistic, 39)) AndAlso _
           m__BenefitTypeGUIDOriginal.Equals(dsDefault.Db.GetGuid(readerOptimistic, 40))) _
              Then
          ' Last block that only sets the flag; the next one also decides whether to throw.
          _Condition = True
        End If
        ' This block inverts the pattern: a True _Condition from any earlier block throws at once
        ' without reading ordinals 41 to 45, and otherwise the last five columns are compared.
        If _Condition OrElse Not ( _
           m__MaritalStatusGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(readerOptimistic, 41)) AndAlso _
           m__ClientLastUpdatedByOriginal.Equals(dsDefault.Db.GetInt32(readerOptimistic, 42)) AndAlso _
           m__ClientCreatedByOriginal.Equals(dsDefault.Db.GetInt32(readerOptimistic, 43)) AndAlso _
           m__ClientTitleGUIDOriginal.Equals(dsDefault.Db.GetGuid(readerOptimistic, 44)) AndAlso _
           m__PreferredPaymentTypeGUIDOriginal.Equals(dsDefault.Db.GetGuid(readerOptimistic, 45))) _
              Then
          ' As with the lock case, the reader is closed before the exception propagates.
          readerOptimistic.Close()
          ' Raised both for a row that no longer exists and for one whose compared values no
          ' longer match those first loaded.
          Throw New ClientDataAdapter.ClientDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture,
            resourceManager.GetString("waschg"), resourceManagerTables.GetString("Client")))
        End If
        ' Reached only when every compared column matched the loaded values.
        readerOptimistic.Close()
      End If
    End Sub


  End Class

End Namespace
