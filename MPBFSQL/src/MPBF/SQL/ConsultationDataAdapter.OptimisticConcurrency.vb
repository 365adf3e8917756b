' Checks one Consultation row for changes before it is overwritten or removed: it re-reads the
' stored row under an update lock and compares its values with the m__...Original snapshots held
' by the partial class. The single method reads shared state kept elsewhere in the class: the mode
' Gx_mode, the row being saved rowConsultation, the flag _Condition, the connection connDefault
' and the two resource managers. Control ends in one of three ways. It returns normally when every
' compared value still matches, throws a locked-data exception when the command reports a lock,
' and throws a data-changed exception when no row comes back or any compared value differs. Insert
' mode skips all of it, because no stored row exists yet.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Resources
Imports Microsoft.VisualBasic

Imports Deklarit.Utils
Imports Deklarit
Imports Deklarit.Data

Imports vellaLix.MPBF.SQL.dsDefault
Imports vellaLix.MPBF.SQL.dsDefault.ConnectorDefault

#If Not _Security = 0 Then
Imports Deklarit.Security
#End If

Namespace MPBF.SQL

  Partial Public Class ConsultationDataAdapter
    Implements System.Data.IDataAdapter
    Implements IConsultationDataAdapter


    ''' <summary>
    ''' Returns nothing. Returning normally is the only signal that the stored row still matches the
    ''' snapshots, and either exception leaves the method before anything else runs. The Original
    ''' fields are only read here, so whatever fills them has to do so before this runs, with the
    ''' same values the caller first loaded.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyConsultation()

      Dim _DataReader As IDataReader
      ' An insert has no earlier copy in the table to compare with, so only the other statement
      ' types, which act on a row that already exists, are checked.
      If Gx_mode <> StatementType.Insert Then


        Dim _Command As ReadWriteCommand
        Dim _SqlString As String


        ' The query re-reads every column that is compared below, for the single row chosen by the
        ' key. WITH (UPDLOCK) is the SQL Server hint that takes an update lock on the rows read
        ' and keeps it until the transaction ends. Other writers of that row then have to wait, so
        ' the values checked here stay as they are for a write made later in the same transaction.
        ' The order of this list fixes every ordinal used below, so adding, removing or moving a
        ' column shifts them.
        _SqlString = " SELECT [CBool120], [CBool121], [CBool122], [CBool123], [CBool124], [CBool125], [CBool126], [CBool127], [CBool128], [CBool129], [CBool130], [CBool131], [CBool132], [CBool133], [CBool134], [CBool135], [CBool136], [CBool137], [CBool138], [CBool139], [CBool140], [CNumeric16], [CNumeric17], [CNumeric18], [CNumeric19], [CNumeric20], [CNumeric21], [CNumeric22], [CNumeric23], [CNumeric24], [CNumeric25], [CNumeric26], [CNumeric27], [CNumeric28], [CNumeric29], [CNumeric30], [CNumeric31], [CNumeric32], [CNumeric33], [CNumeric34], [CNumeric35], [CNumeric36], [CNumeric37], [CNumeric38], [CNumeric39], [CNumeric40], [CNumeric41], [CNumeric42], [CNumeric43], [CNumeric44], [CNumeric45], [CNumeric46], [CNumeric47], [CNumeric48], [CNumeric49], [CNumeric50], [CNumeric51], [CNumeric52], [CNumeric53], [CNumeric54], [CNumeric55], [CNumeric56], [CNumeric57], [CNumeric58], [CNumeric59], [CNumeric60], [CNumeric61], [CNumeric62], [CNumeric63], [CNumeric64], [CNumeric65], [CNumeric66], [CNumeric67], [CNumeric68], [CNumeric69], [CNumeric70], [AppointmentGUID], [CBool20], [CBool21], [CBool22], [CBool23], [CBool24], [CBool25], [CBool26], [CBool27], [CBool28], [CBool29], [CBool30], [CBool31], [CBool32], [CBool33], [CBool34], [CBool35], [CBool36], [CBool37], [CBool38], [CBool39], [CBool40], [CBool41], [CBool42], [CBool43], [CBool44], [CBool45], [CBool46], [CBool47], [CBool48], [CBool49], [CBool50], [CBool51], [CBool52], [CBool53], [CBool54], [CBool55], [CBool56], [CBool57], [CBool58], [CBool59], [CBool60], [CBool61], [CBool62], [CBool63], [CBool64], [CBool65], [CBool66], [CBool67], [CBool68], [CBool69], [CBool70], [CBool71], [CBool72], [CBool73], [CBool74], [CBool75], [CBool76], [CBool77], [CBool78], [CBool79], [CBool80], [CBool81], [CBool82], [CBool83], [CBool84], [CBool85], [CBool86], [CBool87], [CBool88],  [CBool89], [CBool90], [CBool91], [CBool92], [CBool93], [CBool94], [CBool95], [CBool96], [CBool97], [CBool98], [CBool99], [CBool100], [CBool101], [CBool102], [CBool103], [CBool104], [CBool105], [CBool106], [CBool107], [CBool108], [CBool109], [CBool110], [CBool111], [CBool112], [CBool113], [CBool114], [CBool115], [CBool116], [CBool117], [CBool118], [CBool119], [ConsultationGUID], [CNumeric1], [CNumeric2], [CNumeric3], [CNumeric4], [CNumeric5], [CNumeric6], [CNumeric7], [CNumeric8], [CNumeric9], [CNumeric10], [CNumeric11], [CNumeric12], [CNumeric13], [CNumeric14], [CNumeric15], [CText1], [CText2], [CText3], [CText4], [CText5], [CText6], [CText7], [CText8], [CText9], [CText10], [CText11], [CText12], [CText13], [CText14], [CText15], [CText16], [CText17], [CText18], [CText19], [CText20], [CBool1], [CBool2], [CBool3], [CBool4], [CBool5], [CBool6], [CBool7], [CBool8], [CBool9], [CBool10], [CText21], [CText22], [CText23], [CText24], [CText25], [CText26], [CText27], [CText28], [CText29], [CText30], [CText31], [CText32], [CText33], [CText34], [CText35], [CText36], [CText37], [CText38], [CText39], [CText40], [CText41], [CText42], [CText43], [CText44], [CText45], [CText46], [CText47], [CText48], [CText49], [CText50], [CText51], [CText52], [CText53], [CText54], [CText55], [CText56], [CText57], [CText58], [CText59], [CText60], [CText61], [CText62], [CText63], [CText64], [CText65], [CBool11], [CBool12], [CBool13], [CBool14], [CBool15], [CBool16], [CBool17], [CBool18], [CBool19] FROM [Consultation] WITH (UPDLOCK) WHERE [ConsultationGUID] = @ConsultationGUID "


        ' The query text is handed to the shared connection object, and later steps set parameters
        ' on the command it returns and fetch results through it.
        _Command = connDefault.GetCommand(_SqlString, False)
        With _Command

          ' @ConsultationGUID is only added when the command carries no parameters yet, so a
          ' command that already has one is not given a second. In either case the value is then
          ' set by position.
          If .IDbCommand.Parameters.Count = 0 Then
            .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationGUID", System.Data.DbType.Guid))
          End If

          ' Position 0 is the only parameter, the key in the WHERE clause. Its value is taken from
          ' the row being saved, so the stored copy of that same record is the one that gets
          ' re-read and compared.
          .SetParameterGuid(0, rowConsultation.Item("ConsultationGUID"))

        End With

        ' Runs the SELECT. Column values are then read from _DataReader by ordinal, while the test
        ' for whether a row came back is made on _Command through HasMoreRows further down.
        _DataReader = _Command.FetchData()

        ' A locked result is handled before any value is compared. The reader is closed first so
        ' it is not left open when the exception propagates.
        If _Command.Locked Then
          _DataReader.Close()
          ' The message is built from the "lock" resource string with the table's resource name
          ' put in, formatted with the invariant culture so the result does not depend on the
          ' thread's culture settings.
          Throw New ConsultationDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Consultation")))
        End If

        ' _Condition is a member of the class rather than a local, so it has to be reset here.
        ' From this point True means "a difference has been found". Each block below can only set
        ' it to True and never back to False, so a single mismatch anywhere is kept through to the
        ' final test.
        _Condition = False

        ' Ordinals follow the SELECT list, not the field numbers. CBool120–140 are at 0–20,
        ' CNumeric16–70 at 21–75 and AppointmentGUID at 76. CBool20–119 are at 77–176,
        ' ConsultationGUID at 177 (never compared, since it is the key), CNumeric1–15 at 178–192
        ' and CText1–20 at 193–212. CBool1–10 are at 213–222, CText21–65 at 223–267 and CBool11–19
        ' at 268–276. This first block also requires a row to exist. CNumeric1 is read at 178
        ' because the 178 columns at 0–177 come before it.
        If _Command.HasMoreRows AndAlso
          m__CNumeric1Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 178)) AndAlso
          m__CNumeric2Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 179)) AndAlso
          m__CNumeric3Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 180)) AndAlso
          m__CNumeric4Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 181)) AndAlso
          m__CNumeric5Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 182)) Then
        Else
          ' This branch is reached either when any of CNumeric1–5 differs or when no row came
          ' back, for example because the key matches nothing in the table. Both cases look the
          ' same from here on: the later blocks read nothing and the final test throws the changed
          ' exception.
          _Condition = True
        End If

        ' In Visual Basic AndAlso binds tighter than OrElse, so the condition reads as _Condition
        ' OrElse (all five equal). Once a difference is known, short-circuiting stops any further
        ' column reads. Example: if only CNumeric7 at 184 differs, this block lands in Else and
        ' sets True, and each block after it succeeds on _Condition alone.
        If _Condition OrElse
          m__CNumeric6Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 183)) AndAlso
          m__CNumeric7Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 184)) AndAlso
          m__CNumeric8Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 185)) AndAlso
          m__CNumeric9Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 186)) AndAlso
          m__CNumeric10Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 187)) Then
        Else
          _Condition = True
        End If

        ' CNumeric11–15 are at 188–192, ending the run of fifteen numerics that began at 178. The
        ' next column, 193, is text.
        If _Condition OrElse
          m__CNumeric11Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 188)) AndAlso
          m__CNumeric12Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 189)) AndAlso
          m__CNumeric13Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 190)) AndAlso
          m__CNumeric14Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 191)) AndAlso
          m__CNumeric15Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 192)) Then
        Else
          _Condition = True
        End If

        ' Text columns are compared with StringUtil.ObjectStringEquals, while numeric and boolean
        ' columns call the snapshot's own Equals. CText1 is at 193, which is 178 plus the 15
        ' numerics before it.
        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText1Original, _
             dsDefault.Db.GetStringNE(_DataReader, 193)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText2Original, _
             dsDefault.Db.GetStringNE(_DataReader, 194)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText3Original, _
             dsDefault.Db.GetStringNE(_DataReader, 195)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText4Original, _
             dsDefault.Db.GetStringNE(_DataReader, 196)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText5Original, _
             dsDefault.Db.GetStringNE(_DataReader, 197)) Then
        Else
          _Condition = True
        End If

        ' CText6–10 are at 198–202. The ordinal for CText n in 1–20 is n + 192, so CText10 is 10 +
        ' 192 = 202.
        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText6Original, _
             dsDefault.Db.GetStringNE(_DataReader, 198)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText7Original, _
             dsDefault.Db.GetStringNE(_DataReader, 199)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText8Original, _
             dsDefault.Db.GetStringNE(_DataReader, 200)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText9Original, _
             dsDefault.Db.GetStringNE(_DataReader, 201)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText10Original, _
             dsDefault.Db.GetStringNE(_DataReader, 202)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText11Original, _
             dsDefault.Db.GetStringNE(_DataReader, 203)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText12Original, _
             dsDefault.Db.GetStringNE(_DataReader, 204)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText13Original, _
             dsDefault.Db.GetStringNE(_DataReader, 205)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText14Original, _
             dsDefault.Db.GetStringNE(_DataReader, 206)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText15Original, _
             dsDefault.Db.GetStringNE(_DataReader, 207)) Then
        Else
          _Condition = True
        End If

        ' CText16–20 are at 208–212. They are the last texts before the block of ten booleans that
        ' follows them in the SELECT list.
        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText16Original, _
             dsDefault.Db.GetStringNE(_DataReader, 208)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText17Original, _
             dsDefault.Db.GetStringNE(_DataReader, 209)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText18Original, _
             dsDefault.Db.GetStringNE(_DataReader, 210)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText19Original, _
             dsDefault.Db.GetStringNE(_DataReader, 211)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText20Original, _
             dsDefault.Db.GetStringNE(_DataReader, 212)) Then
        Else
          _Condition = True
        End If

        ' CBool1–10 are at 213–222, directly after CText20 at 212. Booleans are read with the
        ' Boolean getter, and a wrong getter for an ordinal would compare against the wrong kind
        ' of value.
        If _Condition OrElse
          m__CBool1Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 213)) AndAlso
          m__CBool2Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 214)) AndAlso
          m__CBool3Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 215)) AndAlso
          m__CBool4Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 216)) AndAlso
          m__CBool5Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 217)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool6Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 218)) AndAlso
          m__CBool7Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 219)) AndAlso
          m__CBool8Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 220)) AndAlso
          m__CBool9Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 221)) AndAlso
          m__CBool10Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 222)) Then
        Else
          _Condition = True
        End If

        ' CText21 jumps to 223 because CBool1–10 sit between the two text runs. The ordinal for
        ' CText n in 21–65 is n + 202, so 21 + 202 = 223.
        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText21Original, _
             dsDefault.Db.GetStringNE(_DataReader, 223)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText22Original, _
             dsDefault.Db.GetStringNE(_DataReader, 224)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText23Original, _
             dsDefault.Db.GetStringNE(_DataReader, 225)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText24Original, _
             dsDefault.Db.GetStringNE(_DataReader, 226)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText25Original, _
             dsDefault.Db.GetStringNE(_DataReader, 227)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText26Original, _
             dsDefault.Db.GetStringNE(_DataReader, 228)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText27Original, _
             dsDefault.Db.GetStringNE(_DataReader, 229)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText28Original, _
             dsDefault.Db.GetStringNE(_DataReader, 230)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText29Original, _
             dsDefault.Db.GetStringNE(_DataReader, 231)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText30Original, _
             dsDefault.Db.GetStringNE(_DataReader, 232)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText31Original, _
             dsDefault.Db.GetStringNE(_DataReader, 233)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText32Original, _
             dsDefault.Db.GetStringNE(_DataReader, 234)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText33Original, _
             dsDefault.Db.GetStringNE(_DataReader, 235)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText34Original, _
             dsDefault.Db.GetStringNE(_DataReader, 236)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText35Original, _
             dsDefault.Db.GetStringNE(_DataReader, 237)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText36Original, _
             dsDefault.Db.GetStringNE(_DataReader, 238)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText37Original, _
             dsDefault.Db.GetStringNE(_DataReader, 239)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText38Original, _
             dsDefault.Db.GetStringNE(_DataReader, 240)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText39Original, _
             dsDefault.Db.GetStringNE(_DataReader, 241)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText40Original, _
             dsDefault.Db.GetStringNE(_DataReader, 242)) Then
        Else
          _Condition = True
        End If

        ' CText41–45 are at 243–247. The formula n + 202 still holds here (41 + 202 = 243), so
        ' renumbering any column earlier in the SELECT would break every line of this block.
        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText41Original, _
             dsDefault.Db.GetStringNE(_DataReader, 243)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText42Original, _
             dsDefault.Db.GetStringNE(_DataReader, 244)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText43Original, _
             dsDefault.Db.GetStringNE(_DataReader, 245)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText44Original, _
             dsDefault.Db.GetStringNE(_DataReader, 246)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText45Original, _
             dsDefault.Db.GetStringNE(_DataReader, 247)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText46Original, _
             dsDefault.Db.GetStringNE(_DataReader, 248)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText47Original, _
             dsDefault.Db.GetStringNE(_DataReader, 249)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText48Original, _
             dsDefault.Db.GetStringNE(_DataReader, 250)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText49Original, _
             dsDefault.Db.GetStringNE(_DataReader, 251)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText50Original, _
             dsDefault.Db.GetStringNE(_DataReader, 252)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText51Original, _
             dsDefault.Db.GetStringNE(_DataReader, 253)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText52Original, _
             dsDefault.Db.GetStringNE(_DataReader, 254)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText53Original, _
             dsDefault.Db.GetStringNE(_DataReader, 255)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText54Original, _
             dsDefault.Db.GetStringNE(_DataReader, 256)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText55Original, _
             dsDefault.Db.GetStringNE(_DataReader, 257)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText56Original, _
             dsDefault.Db.GetStringNE(_DataReader, 258)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText57Original, _
             dsDefault.Db.GetStringNE(_DataReader, 259)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText58Original, _
             dsDefault.Db.GetStringNE(_DataReader, 260)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText59Original, _
             dsDefault.Db.GetStringNE(_DataReader, 261)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText60Original, _
             dsDefault.Db.GetStringNE(_DataReader, 262)) Then
        Else
          _Condition = True
        End If

        ' CText61–65 are at 263–267, the last text columns. CText65 at 267 is followed in the
        ' SELECT by CBool11 at 268.
        If _Condition OrElse
          StringUtil.ObjectStringEquals(Me.m__CText61Original, _
             dsDefault.Db.GetStringNE(_DataReader, 263)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText62Original, _
             dsDefault.Db.GetStringNE(_DataReader, 264)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText63Original, _
             dsDefault.Db.GetStringNE(_DataReader, 265)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText64Original, _
             dsDefault.Db.GetStringNE(_DataReader, 266)) AndAlso
          StringUtil.ObjectStringEquals(Me.m__CText65Original, _
             dsDefault.Db.GetStringNE(_DataReader, 267)) Then
        Else
          _Condition = True
        End If

        ' CBool11–15 are at 268–272. CBool11–19 were listed last in the SELECT, so these ordinals
        ' sit at the very end of the row.
        If _Condition OrElse
          m__CBool11Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 268)) AndAlso
          m__CBool12Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 269)) AndAlso
          m__CBool13Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 270)) AndAlso
          m__CBool14Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 271)) AndAlso
          m__CBool15Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 272)) Then
        Else
          _Condition = True
        End If

        ' This block spans two runs of the SELECT. CBool16–19 are read at 273–276, the last
        ' columns of the row, and CBool20 then wraps back to 77, just after AppointmentGUID at 76.
        ' The block still ands its five checks together like every other block.
        If _Condition OrElse
          m__CBool16Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 273)) AndAlso
          m__CBool17Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 274)) AndAlso
          m__CBool18Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 275)) AndAlso
          m__CBool19Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 276)) AndAlso
          m__CBool20Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 77)) Then
        Else
          _Condition = True
        End If

        ' The ordinal for CBool n in 20–119 is n + 57. For example CBool21 is 21 + 57 = 78 and
        ' CBool25 is 82.
        If _Condition OrElse
          m__CBool21Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 78)) AndAlso
          m__CBool22Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 79)) AndAlso
          m__CBool23Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 80)) AndAlso
          m__CBool24Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 81)) AndAlso
          m__CBool25Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 82)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool26Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 83)) AndAlso
          m__CBool27Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 84)) AndAlso
          m__CBool28Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 85)) AndAlso
          m__CBool29Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 86)) AndAlso
          m__CBool30Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 87)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool31Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 88)) AndAlso
          m__CBool32Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 89)) AndAlso
          m__CBool33Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 90)) AndAlso
          m__CBool34Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 91)) AndAlso
          m__CBool35Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 92)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool36Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 93)) AndAlso
          m__CBool37Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 94)) AndAlso
          m__CBool38Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 95)) AndAlso
          m__CBool39Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 96)) AndAlso
          m__CBool40Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 97)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool41Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 98)) AndAlso
          m__CBool42Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 99)) AndAlso
          m__CBool43Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 100)) AndAlso
          m__CBool44Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 101)) AndAlso
          m__CBool45Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 102)) Then
        Else
          _Condition = True
        End If

        ' CBool46–50 are at 103–107, and the formula still holds: 46 + 57 = 103. These blocks only
        ' compare and never write, so reading past a difference is merely skipped, never harmful.
        If _Condition OrElse
          m__CBool46Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 103)) AndAlso
          m__CBool47Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 104)) AndAlso
          m__CBool48Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 105)) AndAlso
          m__CBool49Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 106)) AndAlso
          m__CBool50Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 107)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool51Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 108)) AndAlso
          m__CBool52Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 109)) AndAlso
          m__CBool53Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 110)) AndAlso
          m__CBool54Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 111)) AndAlso
          m__CBool55Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 112)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool56Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 113)) AndAlso
          m__CBool57Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 114)) AndAlso
          m__CBool58Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 115)) AndAlso
          m__CBool59Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 116)) AndAlso
          m__CBool60Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 117)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool61Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 118)) AndAlso
          m__CBool62Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 119)) AndAlso
          m__CBool63Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 120)) AndAlso
          m__CBool64Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 121)) AndAlso
          m__CBool65Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 122)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool66Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 123)) AndAlso
          m__CBool67Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 124)) AndAlso
          m__CBool68Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 125)) AndAlso
          m__CBool69Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 126)) AndAlso
          m__CBool70Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 127)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool71Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 128)) AndAlso
          m__CBool72Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 129)) AndAlso
          m__CBool73Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 130)) AndAlso
          m__CBool74Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 131)) AndAlso
          m__CBool75Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 132)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool76Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 133)) AndAlso
          m__CBool77Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 134)) AndAlso
          m__CBool78Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 135)) AndAlso
          m__CBool79Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 136)) AndAlso
          m__CBool80Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 137)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool81Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 138)) AndAlso
          m__CBool82Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 139)) AndAlso
          m__CBool83Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 140)) AndAlso
          m__CBool84Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 141)) AndAlso
          m__CBool85Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 142)) Then
        Else
          _Condition = True
        End If

        ' CBool86–90 are at 143–147. 86 + 57 = 143 keeps this block in line with the SELECT order.
        If _Condition OrElse
          m__CBool86Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 143)) AndAlso
          m__CBool87Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 144)) AndAlso
          m__CBool88Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 145)) AndAlso
          m__CBool89Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 146)) AndAlso
          m__CBool90Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 147)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool91Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 148)) AndAlso
          m__CBool92Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 149)) AndAlso
          m__CBool93Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 150)) AndAlso
          m__CBool94Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 151)) AndAlso
          m__CBool95Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 152)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool96Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 153)) AndAlso
          m__CBool97Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 154)) AndAlso
          m__CBool98Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 155)) AndAlso
          m__CBool99Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 156)) AndAlso
          m__CBool100Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 157)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool101Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 158)) AndAlso
          m__CBool102Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 159)) AndAlso
          m__CBool103Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 160)) AndAlso
          m__CBool104Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 161)) AndAlso
          m__CBool105Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 162)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool106Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 163)) AndAlso
          m__CBool107Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 164)) AndAlso
          m__CBool108Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 165)) AndAlso
          m__CBool109Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 166)) AndAlso
          m__CBool110Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 167)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool111Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 168)) AndAlso
          m__CBool112Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 169)) AndAlso
          m__CBool113Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 170)) AndAlso
          m__CBool114Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 171)) AndAlso
          m__CBool115Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 172)) Then
        Else
          _Condition = True
        End If

        ' This block spans two runs again. CBool116–119 are at 173–176, the end of the n + 57 run,
        ' and CBool120 wraps to ordinal 0, the first column of the SELECT.
        If _Condition OrElse
          m__CBool116Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 173)) AndAlso
          m__CBool117Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 174)) AndAlso
          m__CBool118Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 175)) AndAlso
          m__CBool119Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 176)) AndAlso
          m__CBool120Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 0)) Then
        Else
          _Condition = True
        End If

        ' The ordinal for CBool n in 120–140 is n − 120. For example CBool121 is 1 and CBool125 is
        ' 5.
        If _Condition OrElse
          m__CBool121Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 1)) AndAlso
          m__CBool122Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 2)) AndAlso
          m__CBool123Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 3)) AndAlso
          m__CBool124Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 4)) AndAlso
          m__CBool125Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 5)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool126Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 6)) AndAlso
          m__CBool127Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 7)) AndAlso
          m__CBool128Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 8)) AndAlso
          m__CBool129Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 9)) AndAlso
          m__CBool130Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 10)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CBool131Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 11)) AndAlso
          m__CBool132Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 12)) AndAlso
          m__CBool133Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 13)) AndAlso
          m__CBool134Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 14)) AndAlso
          m__CBool135Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 15)) Then
        Else
          _Condition = True
        End If

        ' CBool136–140 are at 16–20 (140 − 120 = 20). This is the last boolean block, and the
        ' numerics that start at 21 come next in the SELECT.
        If _Condition OrElse
          m__CBool136Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 16)) AndAlso
          m__CBool137Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 17)) AndAlso
          m__CBool138Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 18)) AndAlso
          m__CBool139Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 19)) AndAlso
          m__CBool140Original.Equals(dsDefault.Db.GetBooleanNE _
               (_DataReader, 20)) Then
        Else
          _Condition = True
        End If

        ' The ordinal for CNumeric n in 16–70 is n + 5. For example CNumeric16 is 21 and
        ' CNumeric20 is 25. These use the Decimal getter like CNumeric1–15, even though those sit
        ' far away at 178–192.
        If _Condition OrElse
          m__CNumeric16Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 21)) AndAlso
          m__CNumeric17Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 22)) AndAlso
          m__CNumeric18Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 23)) AndAlso
          m__CNumeric19Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 24)) AndAlso
          m__CNumeric20Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 25)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric21Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 26)) AndAlso
          m__CNumeric22Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 27)) AndAlso
          m__CNumeric23Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 28)) AndAlso
          m__CNumeric24Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 29)) AndAlso
          m__CNumeric25Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 30)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric26Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 31)) AndAlso
          m__CNumeric27Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 32)) AndAlso
          m__CNumeric28Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 33)) AndAlso
          m__CNumeric29Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 34)) AndAlso
          m__CNumeric30Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 35)) Then
        Else
          _Condition = True
        End If

        ' CNumeric31–35 are at 36–40 (31 + 5 = 36). Keeping each snapshot paired with its own
        ' ordinal is the whole correctness of this method.
        If _Condition OrElse
          m__CNumeric31Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 36)) AndAlso
          m__CNumeric32Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 37)) AndAlso
          m__CNumeric33Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 38)) AndAlso
          m__CNumeric34Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 39)) AndAlso
          m__CNumeric35Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 40)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric36Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 41)) AndAlso
          m__CNumeric37Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 42)) AndAlso
          m__CNumeric38Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 43)) AndAlso
          m__CNumeric39Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 44)) AndAlso
          m__CNumeric40Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 45)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric41Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 46)) AndAlso
          m__CNumeric42Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 47)) AndAlso
          m__CNumeric43Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 48)) AndAlso
          m__CNumeric44Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 49)) AndAlso
          m__CNumeric45Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 50)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric46Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 51)) AndAlso
          m__CNumeric47Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 52)) AndAlso
          m__CNumeric48Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 53)) AndAlso
          m__CNumeric49Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 54)) AndAlso
          m__CNumeric50Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 55)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric51Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 56)) AndAlso
          m__CNumeric52Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 57)) AndAlso
          m__CNumeric53Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 58)) AndAlso
          m__CNumeric54Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 59)) AndAlso
          m__CNumeric55Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 60)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric56Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 61)) AndAlso
          m__CNumeric57Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 62)) AndAlso
          m__CNumeric58Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 63)) AndAlso
          m__CNumeric59Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 64)) AndAlso
          m__CNumeric60Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 65)) Then
        Else
          _Condition = True
        End If

        If _Condition OrElse
          m__CNumeric61Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 66)) AndAlso
          m__CNumeric62Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 67)) AndAlso
          m__CNumeric63Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 68)) AndAlso
          m__CNumeric64Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 69)) AndAlso
          m__CNumeric65Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 70)) Then
        Else
          _Condition = True
        End If

        ' CNumeric66–70 are at 71–75, the last numeric block. The only column left to check is
        ' AppointmentGUID at 76, just after them.
        If _Condition OrElse
          m__CNumeric66Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 71)) AndAlso
          m__CNumeric67Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 72)) AndAlso
          m__CNumeric68Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 73)) AndAlso
          m__CNumeric69Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 74)) AndAlso
          m__CNumeric70Original.Equals(dsDefault.Db.GetDecimalNE _
               (_DataReader, 75)) Then
        Else
          _Condition = True
        End If

        ' Unlike the blocks above, this test is written with Not so that its Then branch is the
        ' failure path. It throws when any earlier block found a difference, when no row came
        ' back, or when the stored AppointmentGUID differs from its snapshot. Example: a row where
        ' only CBool57 at 114 differs reaches here with _Condition True and throws, without
        ' AppointmentGUID ever being read.
        If _Condition OrElse
          Not m__AppointmentGUIDOriginal.Equals(dsDefault.Db.GetGuidNE _
               (_DataReader, 76)) Then
          ' Closing the reader before the throw means a detected conflict does not leave the
          ' reader open while the exception propagates.
          _DataReader.Close()
          ' The message comes from the "waschg" resource string with the table's resource name put
          ' in, formatted with the invariant culture like the lock message.
          Throw New ConsultationDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Consultation")))
        End If

        ' This is reached only when every compared column matched. The reader is closed and the
        ' method returns normally, which callers can take to mean the stored row is unchanged.
        _DataReader.Close()

      End If

    End Sub


  End Class

End Namespace
