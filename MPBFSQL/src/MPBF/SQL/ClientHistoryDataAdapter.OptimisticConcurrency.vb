' Re-reads one ClientHistory row under an update lock just before it is changed or deleted, and
' refuses the write if another user holds the row or has altered it since it was loaded. The key
' comes from rowClientHistory and the mode from Gx_mode. The values to compare come from the
' class's m__...Original fields, so those must already hold the values the caller expects to find
' in the database. Control runs through one parameterised SELECT, a lock test, then 65 groups of
' five comparisons plus one ClientGUID test that all feed the shared _Condition flag. It ends in
' one of two exceptions or a normal return with the reader closed.
#Region "Imports"
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Security
Imports Deklarit.Data
Imports Deklarit.Cache
Imports Deklarit.Utils

Imports System.Resources
Imports System.Globalization
#End Region

Namespace MPBF.SQL

#Region "ClientHistoryDataAdapter"
    Partial Public Class ClientHistoryDataAdapter
        Implements IDataAdapter, IClientHistoryDataAdapter


        ''' <summary>
        ''' Runs before a ClientHistory row is updated or deleted. It reads the row again under
        ''' UPDLOCK. It throws ClientHistoryDataLockedException if cmd reports a lock. It throws
        ''' ClientHistoryDataChangedException if the row is missing or any compared column differs
        ''' from its m__...Original value. It returns normally only when every compared column
        ''' matches, and it writes nothing to the database.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyClienthistory()
            ' cmd carries the SELECT and its single GUID parameter. After FetchData it also
            ' carries the Locked and HasMoreRows results that decide which exception, if any, is
            ' raised.
            Dim cmd As ReadWriteCommand
            ' r is opened by FetchData and closed on each of the three exits that follow a fetch:
            ' before the lock exception, before the changed-data exception and after a full match.
            Dim r As IDataReader
            ' sqlStr holds fixed text only. The key reaches the server through @ClientHistoryGUID,
            ' so the statement text is the same on every call whatever the key value.
            Dim sqlStr As String
            ' Inserts skip the whole check, since there is no earlier copy of the row to lock or
            ' compare.
            If Gx_mode <> StatementType.Insert Then
                ' The position of each column in this list is the ordinal used by the Get...NE
                ' calls below, so the list and the ordinals must change together. The 327 columns
                ' fill ordinals 0 to 326: HDate15-40 at 0-25, ClientGUID at 26, HNumeric45-90 at
                ' 27-72, HText41-80 at 73-112, HDate1-14 at 113-126, HBool50-115 at 127-192,
                ' HNumeric11-44 at 193-226, ClientHistoryGUID at 227, HNumeric1-10 at 228-237,
                ' HText1-40 at 238-277 and HBool1-49 at 278-326. ClientHistoryGUID is selected but
                ' never compared, because it is the WHERE key and matches by construction. UPDLOCK
                ' makes SQL Server hold an update lock on the row until the enclosing transaction
                ' ends, so no other writer can change it between this check and a later write in
                ' the same transaction.
                sqlStr = " SELECT [HDate15], [HDate16], [HDate17], [HDate18], [HDate19], [HDate20], [HDate21], [HDate22], [HDate23], [HDate24], [HDate25], [HDate26], [HDate27], [HDate28], [HDate29], [HDate30], [HDate31], [HDate32], [HDate33], [HDate34], [HDate35], [HDate36], [HDate37], [HDate38], [HDate39], [HDate40], [ClientGUID], [HNumeric45], [HNumeric46], [HNumeric47], [HNumeric48], [HNumeric49], [HNumeric50], [HNumeric51], [HNumeric52], [HNumeric53], [HNumeric54], [HNumeric55], [HNumeric56], [HNumeric57], [HNumeric58], [HNumeric59], [HNumeric60], [HNumeric61], [HNumeric62], [HNumeric63], [HNumeric64], [HNumeric65], [HNumeric66], [HNumeric67], [HNumeric68], [HNumeric69], [HNumeric70], [HNumeric71], [HNumeric72], [HNumeric73], [HNumeric74], [HNumeric75], [HNumeric76], [HNumeric77], [HNumeric78], [HNumeric79], [HNumeric80], [HNumeric81], [HNumeric82], [HNumeric83], [HNumeric84], [HNumeric85], [HNumeric86], [HNumeric87], [HNumeric88], [HNumeric89], [HNumeric90], [HText41], [HText42], [HText43], [HText44], [HText45], [HText46], [HText47], [HText48], [HText49], [HText50], [HText51], [HText52], [HText53], [HText54], [HText55], [HText56], [HText57], [HText58], [HText59], [HText60], [HText61], [HText62], [HText63], [HText64], [HText65], [HText66], [HText67], [HText68], [HText69], [HText70], [HText71], [HText72], [HText73], [HText74], [HText75], [HText76], [HText77], [HText78], [HText79], [HText80], [HDate1], [HDate2], [HDate3], [HDate4], [HDate5], [HDate6], [HDate7], [HDate8], [HDate9], [HDate10], [HDate11], [HDate12], [HDate13], [HDate14], [HBool50], [HBool51], [HBool52], [HBool53], [HBool54], [HBool55], [HBool56], [HBool57], [HBool58], [HBool59], [HBool60], [HBool61], [HBool62], [HBool63], [HBool64], [HBool65], [HBool66], [HBool67], [HBool68], [HBool69], [HBool70], [HBool71], [HBool72], [HBool73], [HBool74],  [HBool75], [HBool76], [HBool77], [HBool78], [HBool79], [HBool80], [HBool81], [HBool82], [HBool83], [HBool84], [HBool85], [HBool86], [HBool87], [HBool88], [HBool89], [HBool90], [HBool91], [HBool92], [HBool93], [HBool94], [HBool95], [HBool96], [HBool97], [HBool98], [HBool99], [HBool100], [HBool101], [HBool102], [HBool103], [HBool104], [HBool105], [HBool106], [HBool107], [HBool108], [HBool109], [HBool110], [HBool111], [HBool112], [HBool113], [HBool114], [HBool115], [HNumeric11], [HNumeric12], [HNumeric13], [HNumeric14], [HNumeric15], [HNumeric16], [HNumeric17], [HNumeric18], [HNumeric19], [HNumeric20], [HNumeric21], [HNumeric22], [HNumeric23], [HNumeric24], [HNumeric25], [HNumeric26], [HNumeric27], [HNumeric28], [HNumeric29], [HNumeric30], [HNumeric31], [HNumeric32], [HNumeric33], [HNumeric34], [HNumeric35], [HNumeric36], [HNumeric37], [HNumeric38], [HNumeric39], [HNumeric40], [HNumeric41], [HNumeric42], [HNumeric43], [HNumeric44], [ClientHistoryGUID], [HNumeric1], [HNumeric2], [HNumeric3], [HNumeric4], [HNumeric5], [HNumeric6], [HNumeric7], [HNumeric8], [HNumeric9], [HNumeric10], [HText1], [HText2], [HText3], [HText4], [HText5], [HText6], [HText7], [HText8], [HText9], [HText10], [HText11], [HText12], [HText13], [HText14], [HText15], [HText16], [HText17], [HText18], [HText19], [HText20], [HText21], [HText22], [HText23], [HText24], [HText25], [HText26], [HText27], [HText28], [HText29], [HText30], [HText31], [HText32], [HText33], [HText34], [HText35], [HText36], [HText37], [HText38], [HText39], [HText40], [HBool1], [HBool2], [HBool3], [HBool4], [HBool5], [HBool6], [HBool7], [HBool8], [HBool9], [HBool10], [HBool11], [HBool12], [HBool13], [HBool14], [HBool15], [HBool16], [HBool17], [HBool18], [HBool19], [HBool20], [HBool21], [HBool22], [HBool23], [HBool24], [HBool25], [HBool26], [HBool27], [HBool28], [HBool29], [HBool30], [HBool31], [HBool32], [HBool33], [HBool34], [HBool35], [HBool36], [HBool37], [HBool38], [HBool39], [HBool40], [HBool41], [HBool42], [HBool43], [HBool44], [HBool45], [HBool46], [HBool47], [HBool48], [HBool49] FROM [ClientHistory] WITH (UPDLOCK) WHERE [ClientHistoryGUID] = @ClientHistoryGUID "
                ' The Count test that follows allows for a command object that already carries its
                ' parameter, so @ClientHistoryGUID is added only once.
                cmd = connDefault.GetCommand(sqlStr, False)
                'Create Parameters when created from string
                If cmd.IDbCommand.Parameters.Count = 0 Then
                    ' Adding the parameter only when the collection is empty keeps a single
                    ' @ClientHistoryGUID entry at index 0, which SetParameterGuid(0, ...) relies
                    ' on.
                    cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHistoryGUID", DbType.Guid))
                End If


                ' Index 0 is the @ClientHistoryGUID parameter. The key is taken from
                ' rowClientHistory, but every comparison below is made against the m__...Original
                ' fields, not against rowClientHistory.
                cmd.SetParameterGuid(0, rowClientHistory.Item("ClientHistoryGUID"))
                ' After FetchData, the lock state and row presence are read from cmd (Locked,
                ' HasMoreRows). The column values come from r by ordinal.
                r = cmd.FetchData()
                ' The lock test comes before any row or field check. A row held by another user
                ' therefore raises ClientHistoryDataLockedException even if its values have also
                ' changed.
                If cmd.Locked Then
                    ' Closed here because the throw leaves the method before any other Close is
                    ' reached.
                    r.Close()
                    ' The "lock" resource text is formatted with the table name from
                    ' resourceManagerTables. InvariantCulture governs only how String.Format
                    ' formats its arguments. The text itself comes from the resource lookup.
                    Throw New ClientHistoryDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("ClientHistory")))
                End If
                ' _Condition is not declared in this method, so it must be reset on every call. A
                ' True left over from an earlier check would otherwise reject this one.
                _Condition = False
                ' A missing row sets the flag in the same way as a changed field. OrElse stops at
                ' Not cmd.HasMoreRows, so no field is read from a reader that has no row. The
                ' comparisons run in the order HNumeric1-10, HText1-40, HBool1-115, HNumeric11-90,
                ' HText41-80, HDate1-40 and then ClientGUID. This is not the SELECT order, so each
                ' ordinal has to be checked against the column list.
                If Not cmd.HasMoreRows OrElse
                    Not m__HNumeric1Original.Equals(dsDefault.Db.GetDecimalNE(r, 228)) OrElse
                    Not m__HNumeric2Original.Equals(dsDefault.Db.GetDecimalNE(r, 229)) OrElse
                    Not m__HNumeric3Original.Equals(dsDefault.Db.GetDecimalNE(r, 230)) OrElse
                    Not m__HNumeric4Original.Equals(dsDefault.Db.GetDecimalNE(r, 231)) OrElse
                    Not m__HNumeric5Original.Equals(dsDefault.Db.GetDecimalNE(r, 232)) Then
                    ' The flag is set here instead of throwing, so every mismatch, and the
                    ' missing-row case, reaches the single Close and throw at the end.
                    _Condition = True
                End If
                ' Every block starts with _Condition OrElse. Once one mismatch is found, each
                ' later block skips its reads. The groups of five all feed the same flag. A new
                ' column needs a comparison that uses its SELECT ordinal and keeps this leading
                ' test.
                If _Condition OrElse
                    Not m__HNumeric6Original.Equals(dsDefault.Db.GetDecimalNE(r, 233)) OrElse
                    Not m__HNumeric7Original.Equals(dsDefault.Db.GetDecimalNE(r, 234)) OrElse
                    Not m__HNumeric8Original.Equals(dsDefault.Db.GetDecimalNE(r, 235)) OrElse
                    Not m__HNumeric9Original.Equals(dsDefault.Db.GetDecimalNE(r, 236)) OrElse
                    Not m__HNumeric10Original.Equals(dsDefault.Db.GetDecimalNE(r, 237)) Then
                    ' Reached when any of HNumeric6-10 differs. For example, if
                    ' m__HNumeric8Original holds 5 and ordinal 235 now reads 6, the flag is set
                    ' and HNumeric9 and HNumeric10 are never read.
                    _Condition = True
                End If
                ' Text columns are compared with StringUtil.ObjectStringEquals and dates with
                ' DateTimeUtil.ObjectDateTimeEquals. Numerics, booleans and the GUID use Equals on
                ' the stored original. A new column needs the getter and comparison that match its
                ' type.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText1Original, dsDefault.Db.GetStringNE(r, 238)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText2Original, dsDefault.Db.GetStringNE(r, 239)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText3Original, dsDefault.Db.GetStringNE(r, 240)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText4Original, dsDefault.Db.GetStringNE(r, 241)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText5Original, dsDefault.Db.GetStringNE(r, 242)) Then
                    ' After the reset above, only True is ever assigned, so the flag can only go
                    ' from False to True within one call. Every later block is then decided by its
                    ' first operand.
                    _Condition = True
                End If
                ' HText1-40 sit at ordinal N + 237, so HText6 reads 243 and HText10 reads 247.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText6Original, dsDefault.Db.GetStringNE(r, 243)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText7Original, dsDefault.Db.GetStringNE(r, 244)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText8Original, dsDefault.Db.GetStringNE(r, 245)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText9Original, dsDefault.Db.GetStringNE(r, 246)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText10Original, dsDefault.Db.GetStringNE(r, 247)) Then
                    ' A difference in HText6 stops this block at once. HText7-10 are skipped
                    ' because OrElse returns as soon as one operand is True.
                    _Condition = True
                End If
                ' HText11-15 map to 248-252 under the same N + 237 rule. HText12, for instance, is
                ' 12 + 237 = 249.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText11Original, dsDefault.Db.GetStringNE(r, 248)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText12Original, dsDefault.Db.GetStringNE(r, 249)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText13Original, dsDefault.Db.GetStringNE(r, 250)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText14Original, dsDefault.Db.GetStringNE(r, 251)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText15Original, dsDefault.Db.GetStringNE(r, 252)) Then
                    ' A mismatch in HText11-15 does not end the method here. It still runs through
                    ' every later If and ends in the changed-data exception at the ClientGUID
                    ' test.
                    _Condition = True
                End If
                ' HText16-20 map to 253-257. HText18 is 18 + 237 = 255.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText16Original, dsDefault.Db.GetStringNE(r, 253)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText17Original, dsDefault.Db.GetStringNE(r, 254)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText18Original, dsDefault.Db.GetStringNE(r, 255)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText19Original, dsDefault.Db.GetStringNE(r, 256)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText20Original, dsDefault.Db.GetStringNE(r, 257)) Then
                    ' Setting the flag leaves r open. It is closed only in the final If or right
                    ' after it.
                    _Condition = True
                End If
                ' HText21-25 map to 258-262. Inserting a column ahead of HText21 in the SELECT
                ' would move it from 258 to 259, and every later text and HBool1-49 would move by
                ' one as well.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText21Original, dsDefault.Db.GetStringNE(r, 258)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText22Original, dsDefault.Db.GetStringNE(r, 259)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText23Original, dsDefault.Db.GetStringNE(r, 260)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText24Original, dsDefault.Db.GetStringNE(r, 261)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText25Original, dsDefault.Db.GetStringNE(r, 262)) Then
                    ' When the flag is still False here, HNumeric1-10 and HText1-25, 35 columns in
                    ' all, have matched.
                    _Condition = True
                End If
                ' HText26-30 map to 263-267. HText30 is 30 + 237 = 267.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText26Original, dsDefault.Db.GetStringNE(r, 263)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText27Original, dsDefault.Db.GetStringNE(r, 264)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText28Original, dsDefault.Db.GetStringNE(r, 265)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText29Original, dsDefault.Db.GetStringNE(r, 266)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText30Original, dsDefault.Db.GetStringNE(r, 267)) Then
                    _Condition = True
                End If
                ' HText31-35 map to 268-272.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText31Original, dsDefault.Db.GetStringNE(r, 268)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText32Original, dsDefault.Db.GetStringNE(r, 269)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText33Original, dsDefault.Db.GetStringNE(r, 270)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText34Original, dsDefault.Db.GetStringNE(r, 271)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText35Original, dsDefault.Db.GetStringNE(r, 272)) Then
                    _Condition = True
                End If
                ' HText36-40 finish this run at 273-277. HText40 at 277 is followed directly in
                ' the SELECT by HBool1 at 278.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText36Original, dsDefault.Db.GetStringNE(r, 273)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText37Original, dsDefault.Db.GetStringNE(r, 274)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText38Original, dsDefault.Db.GetStringNE(r, 275)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText39Original, dsDefault.Db.GetStringNE(r, 276)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText40Original, dsDefault.Db.GetStringNE(r, 277)) Then
                    ' After this block, all of HText1-40 have been compared, or skipped because
                    ' the flag was already raised.
                    _Condition = True
                End If
                ' HBool1-49 are read from 278-326 at the end of the SELECT. The sequence goes on
                ' with HBool50 at ordinal 127 in a later block.
                If _Condition OrElse
                    Not m__HBool1Original.Equals(dsDefault.Db.GetBooleanNE(r, 278)) OrElse
                    Not m__HBool2Original.Equals(dsDefault.Db.GetBooleanNE(r, 279)) OrElse
                    Not m__HBool3Original.Equals(dsDefault.Db.GetBooleanNE(r, 280)) OrElse
                    Not m__HBool4Original.Equals(dsDefault.Db.GetBooleanNE(r, 281)) OrElse
                    Not m__HBool5Original.Equals(dsDefault.Db.GetBooleanNE(r, 282)) Then
                    ' A mismatch in HBool1-5 at 278-282 raises the flag. With m__HBool3Original
                    ' True and ordinal 280 now False, HBool4 and HBool5 are not read.
                    _Condition = True
                End If
                ' HBool1-49 sit at ordinal N + 277, so HBool6 reads 283 and HBool10 reads 287.
                If _Condition OrElse
                    Not m__HBool6Original.Equals(dsDefault.Db.GetBooleanNE(r, 283)) OrElse
                    Not m__HBool7Original.Equals(dsDefault.Db.GetBooleanNE(r, 284)) OrElse
                    Not m__HBool8Original.Equals(dsDefault.Db.GetBooleanNE(r, 285)) OrElse
                    Not m__HBool9Original.Equals(dsDefault.Db.GetBooleanNE(r, 286)) OrElse
                    Not m__HBool10Original.Equals(dsDefault.Db.GetBooleanNE(r, 287)) Then
                    ' With the flag set by this block, at most 60 of the 326 compared columns have
                    ' been read. No further column is fetched.
                    _Condition = True
                End If
                ' HBool11-15 map to 288-292. HBool15 is 15 + 277 = 292.
                If _Condition OrElse
                    Not m__HBool11Original.Equals(dsDefault.Db.GetBooleanNE(r, 288)) OrElse
                    Not m__HBool12Original.Equals(dsDefault.Db.GetBooleanNE(r, 289)) OrElse
                    Not m__HBool13Original.Equals(dsDefault.Db.GetBooleanNE(r, 290)) OrElse
                    Not m__HBool14Original.Equals(dsDefault.Db.GetBooleanNE(r, 291)) OrElse
                    Not m__HBool15Original.Equals(dsDefault.Db.GetBooleanNE(r, 292)) Then
                    ' Example where only HBool13 differs: the blocks for HBool1-10 read all ten
                    ' values, this block reads HBool11-13 and sets the flag, and every block after
                    ' it reads nothing.
                    _Condition = True
                End If
                ' HBool16-20 map to 293-297.
                If _Condition OrElse
                    Not m__HBool16Original.Equals(dsDefault.Db.GetBooleanNE(r, 293)) OrElse
                    Not m__HBool17Original.Equals(dsDefault.Db.GetBooleanNE(r, 294)) OrElse
                    Not m__HBool18Original.Equals(dsDefault.Db.GetBooleanNE(r, 295)) OrElse
                    Not m__HBool19Original.Equals(dsDefault.Db.GetBooleanNE(r, 296)) OrElse
                    Not m__HBool20Original.Equals(dsDefault.Db.GetBooleanNE(r, 297)) Then
                    _Condition = True
                End If
                ' HBool21-25 map to 298-302. HBool22 is 22 + 277 = 299, the last ordinal below
                ' 300.
                If _Condition OrElse
                    Not m__HBool21Original.Equals(dsDefault.Db.GetBooleanNE(r, 298)) OrElse
                    Not m__HBool22Original.Equals(dsDefault.Db.GetBooleanNE(r, 299)) OrElse
                    Not m__HBool23Original.Equals(dsDefault.Db.GetBooleanNE(r, 300)) OrElse
                    Not m__HBool24Original.Equals(dsDefault.Db.GetBooleanNE(r, 301)) OrElse
                    Not m__HBool25Original.Equals(dsDefault.Db.GetBooleanNE(r, 302)) Then
                    ' The flag's value at any point depends only on HasMoreRows and on the
                    ' comparisons made so far. It does not depend on the order of the SELECT list.
                    _Condition = True
                End If
                ' HBool26-30 map to 303-307.
                If _Condition OrElse
                    Not m__HBool26Original.Equals(dsDefault.Db.GetBooleanNE(r, 303)) OrElse
                    Not m__HBool27Original.Equals(dsDefault.Db.GetBooleanNE(r, 304)) OrElse
                    Not m__HBool28Original.Equals(dsDefault.Db.GetBooleanNE(r, 305)) OrElse
                    Not m__HBool29Original.Equals(dsDefault.Db.GetBooleanNE(r, 306)) OrElse
                    Not m__HBool30Original.Equals(dsDefault.Db.GetBooleanNE(r, 307)) Then
                    _Condition = True
                End If
                ' HBool31-35 map to 308-312.
                If _Condition OrElse
                    Not m__HBool31Original.Equals(dsDefault.Db.GetBooleanNE(r, 308)) OrElse
                    Not m__HBool32Original.Equals(dsDefault.Db.GetBooleanNE(r, 309)) OrElse
                    Not m__HBool33Original.Equals(dsDefault.Db.GetBooleanNE(r, 310)) OrElse
                    Not m__HBool34Original.Equals(dsDefault.Db.GetBooleanNE(r, 311)) OrElse
                    Not m__HBool35Original.Equals(dsDefault.Db.GetBooleanNE(r, 312)) Then
                    _Condition = True
                End If
                ' HBool36-40 map to 313-317. HBool40 is 40 + 277 = 317.
                If _Condition OrElse
                    Not m__HBool36Original.Equals(dsDefault.Db.GetBooleanNE(r, 313)) OrElse
                    Not m__HBool37Original.Equals(dsDefault.Db.GetBooleanNE(r, 314)) OrElse
                    Not m__HBool38Original.Equals(dsDefault.Db.GetBooleanNE(r, 315)) OrElse
                    Not m__HBool39Original.Equals(dsDefault.Db.GetBooleanNE(r, 316)) OrElse
                    Not m__HBool40Original.Equals(dsDefault.Db.GetBooleanNE(r, 317)) Then
                    _Condition = True
                End If
                ' HBool41-45 map to 318-322. The next block finishes this run at 326 with HBool49,
                ' the last column of the SELECT.
                If _Condition OrElse
                    Not m__HBool41Original.Equals(dsDefault.Db.GetBooleanNE(r, 318)) OrElse
                    Not m__HBool42Original.Equals(dsDefault.Db.GetBooleanNE(r, 319)) OrElse
                    Not m__HBool43Original.Equals(dsDefault.Db.GetBooleanNE(r, 320)) OrElse
                    Not m__HBool44Original.Equals(dsDefault.Db.GetBooleanNE(r, 321)) OrElse
                    Not m__HBool45Original.Equals(dsDefault.Db.GetBooleanNE(r, 322)) Then
                    ' The HBool1-49 run is read in ascending ordinals from 278 to 326 with no
                    ' gaps, so a wrong number in this run shows as a gap or a repeat in that
                    ' range.
                    _Condition = True
                End If
                ' HBool50 drops from ordinal 326 back to 127 because HBool50-115 come earlier in
                ' the SELECT than HBool1-49. 127 = 26 (HDate15-40) + 1 (ClientGUID) + 46
                ' (HNumeric45-90) + 40 (HText41-80) + 14 (HDate1-14).
                If _Condition OrElse
                    Not m__HBool46Original.Equals(dsDefault.Db.GetBooleanNE(r, 323)) OrElse
                    Not m__HBool47Original.Equals(dsDefault.Db.GetBooleanNE(r, 324)) OrElse
                    Not m__HBool48Original.Equals(dsDefault.Db.GetBooleanNE(r, 325)) OrElse
                    Not m__HBool49Original.Equals(dsDefault.Db.GetBooleanNE(r, 326)) OrElse
                    Not m__HBool50Original.Equals(dsDefault.Db.GetBooleanNE(r, 127)) Then
                    ' This block mixes two runs. HBool46-49 use N + 277 and HBool50 uses N + 77,
                    ' and a mismatch in either run raises the same flag.
                    _Condition = True
                End If
                ' HBool50-115 sit at ordinal N + 77, so HBool51 reads 128 and HBool55 reads 132.
                If _Condition OrElse
                    Not m__HBool51Original.Equals(dsDefault.Db.GetBooleanNE(r, 128)) OrElse
                    Not m__HBool52Original.Equals(dsDefault.Db.GetBooleanNE(r, 129)) OrElse
                    Not m__HBool53Original.Equals(dsDefault.Db.GetBooleanNE(r, 130)) OrElse
                    Not m__HBool54Original.Equals(dsDefault.Db.GetBooleanNE(r, 131)) OrElse
                    Not m__HBool55Original.Equals(dsDefault.Db.GetBooleanNE(r, 132)) Then
                    ' Example with only HBool53 changed: reads stop at ordinal 130. The ordinals
                    ' not yet read, 131-226 and 0-126, are never fetched.
                    _Condition = True
                End If
                ' HBool56-60 map to 133-137. HBool60 is 60 + 77 = 137.
                If _Condition OrElse
                    Not m__HBool56Original.Equals(dsDefault.Db.GetBooleanNE(r, 133)) OrElse
                    Not m__HBool57Original.Equals(dsDefault.Db.GetBooleanNE(r, 134)) OrElse
                    Not m__HBool58Original.Equals(dsDefault.Db.GetBooleanNE(r, 135)) OrElse
                    Not m__HBool59Original.Equals(dsDefault.Db.GetBooleanNE(r, 136)) OrElse
                    Not m__HBool60Original.Equals(dsDefault.Db.GetBooleanNE(r, 137)) Then
                    _Condition = True
                End If
                ' HBool61-65 map to 138-142.
                If _Condition OrElse
                    Not m__HBool61Original.Equals(dsDefault.Db.GetBooleanNE(r, 138)) OrElse
                    Not m__HBool62Original.Equals(dsDefault.Db.GetBooleanNE(r, 139)) OrElse
                    Not m__HBool63Original.Equals(dsDefault.Db.GetBooleanNE(r, 140)) OrElse
                    Not m__HBool64Original.Equals(dsDefault.Db.GetBooleanNE(r, 141)) OrElse
                    Not m__HBool65Original.Equals(dsDefault.Db.GetBooleanNE(r, 142)) Then
                    _Condition = True
                End If
                ' HBool66-70 map to 143-147.
                If _Condition OrElse
                    Not m__HBool66Original.Equals(dsDefault.Db.GetBooleanNE(r, 143)) OrElse
                    Not m__HBool67Original.Equals(dsDefault.Db.GetBooleanNE(r, 144)) OrElse
                    Not m__HBool68Original.Equals(dsDefault.Db.GetBooleanNE(r, 145)) OrElse
                    Not m__HBool69Original.Equals(dsDefault.Db.GetBooleanNE(r, 146)) OrElse
                    Not m__HBool70Original.Equals(dsDefault.Db.GetBooleanNE(r, 147)) Then
                    _Condition = True
                End If
                ' HBool71-75 map to 148-152. HBool75 is 75 + 77 = 152.
                If _Condition OrElse
                    Not m__HBool71Original.Equals(dsDefault.Db.GetBooleanNE(r, 148)) OrElse
                    Not m__HBool72Original.Equals(dsDefault.Db.GetBooleanNE(r, 149)) OrElse
                    Not m__HBool73Original.Equals(dsDefault.Db.GetBooleanNE(r, 150)) OrElse
                    Not m__HBool74Original.Equals(dsDefault.Db.GetBooleanNE(r, 151)) OrElse
                    Not m__HBool75Original.Equals(dsDefault.Db.GetBooleanNE(r, 152)) Then
                    _Condition = True
                End If
                ' HBool76-80 map to 153-157.
                If _Condition OrElse
                    Not m__HBool76Original.Equals(dsDefault.Db.GetBooleanNE(r, 153)) OrElse
                    Not m__HBool77Original.Equals(dsDefault.Db.GetBooleanNE(r, 154)) OrElse
                    Not m__HBool78Original.Equals(dsDefault.Db.GetBooleanNE(r, 155)) OrElse
                    Not m__HBool79Original.Equals(dsDefault.Db.GetBooleanNE(r, 156)) OrElse
                    Not m__HBool80Original.Equals(dsDefault.Db.GetBooleanNE(r, 157)) Then
                    _Condition = True
                End If
                ' HBool81-85 map to 158-162.
                If _Condition OrElse
                    Not m__HBool81Original.Equals(dsDefault.Db.GetBooleanNE(r, 158)) OrElse
                    Not m__HBool82Original.Equals(dsDefault.Db.GetBooleanNE(r, 159)) OrElse
                    Not m__HBool83Original.Equals(dsDefault.Db.GetBooleanNE(r, 160)) OrElse
                    Not m__HBool84Original.Equals(dsDefault.Db.GetBooleanNE(r, 161)) OrElse
                    Not m__HBool85Original.Equals(dsDefault.Db.GetBooleanNE(r, 162)) Then
                    _Condition = True
                End If
                ' HBool86-90 map to 163-167. HBool90 is 90 + 77 = 167.
                If _Condition OrElse
                    Not m__HBool86Original.Equals(dsDefault.Db.GetBooleanNE(r, 163)) OrElse
                    Not m__HBool87Original.Equals(dsDefault.Db.GetBooleanNE(r, 164)) OrElse
                    Not m__HBool88Original.Equals(dsDefault.Db.GetBooleanNE(r, 165)) OrElse
                    Not m__HBool89Original.Equals(dsDefault.Db.GetBooleanNE(r, 166)) OrElse
                    Not m__HBool90Original.Equals(dsDefault.Db.GetBooleanNE(r, 167)) Then
                    _Condition = True
                End If
                ' HBool91-95 map to 168-172.
                If _Condition OrElse
                    Not m__HBool91Original.Equals(dsDefault.Db.GetBooleanNE(r, 168)) OrElse
                    Not m__HBool92Original.Equals(dsDefault.Db.GetBooleanNE(r, 169)) OrElse
                    Not m__HBool93Original.Equals(dsDefault.Db.GetBooleanNE(r, 170)) OrElse
                    Not m__HBool94Original.Equals(dsDefault.Db.GetBooleanNE(r, 171)) OrElse
                    Not m__HBool95Original.Equals(dsDefault.Db.GetBooleanNE(r, 172)) Then
                    _Condition = True
                End If
                ' HBool96-100 map to 173-177. HBool100 is 100 + 77 = 177.
                If _Condition OrElse
                    Not m__HBool96Original.Equals(dsDefault.Db.GetBooleanNE(r, 173)) OrElse
                    Not m__HBool97Original.Equals(dsDefault.Db.GetBooleanNE(r, 174)) OrElse
                    Not m__HBool98Original.Equals(dsDefault.Db.GetBooleanNE(r, 175)) OrElse
                    Not m__HBool99Original.Equals(dsDefault.Db.GetBooleanNE(r, 176)) OrElse
                    Not m__HBool100Original.Equals(dsDefault.Db.GetBooleanNE(r, 177)) Then
                    _Condition = True
                End If
                ' HBool101-105 map to 178-182.
                If _Condition OrElse
                    Not m__HBool101Original.Equals(dsDefault.Db.GetBooleanNE(r, 178)) OrElse
                    Not m__HBool102Original.Equals(dsDefault.Db.GetBooleanNE(r, 179)) OrElse
                    Not m__HBool103Original.Equals(dsDefault.Db.GetBooleanNE(r, 180)) OrElse
                    Not m__HBool104Original.Equals(dsDefault.Db.GetBooleanNE(r, 181)) OrElse
                    Not m__HBool105Original.Equals(dsDefault.Db.GetBooleanNE(r, 182)) Then
                    _Condition = True
                End If
                ' HBool106-110 map to 183-187.
                If _Condition OrElse
                    Not m__HBool106Original.Equals(dsDefault.Db.GetBooleanNE(r, 183)) OrElse
                    Not m__HBool107Original.Equals(dsDefault.Db.GetBooleanNE(r, 184)) OrElse
                    Not m__HBool108Original.Equals(dsDefault.Db.GetBooleanNE(r, 185)) OrElse
                    Not m__HBool109Original.Equals(dsDefault.Db.GetBooleanNE(r, 186)) OrElse
                    Not m__HBool110Original.Equals(dsDefault.Db.GetBooleanNE(r, 187)) Then
                    _Condition = True
                End If
                ' HBool111-115 close the boolean columns at 188-192. After this block, all 115
                ' booleans have been compared or skipped.
                If _Condition OrElse
                    Not m__HBool111Original.Equals(dsDefault.Db.GetBooleanNE(r, 188)) OrElse
                    Not m__HBool112Original.Equals(dsDefault.Db.GetBooleanNE(r, 189)) OrElse
                    Not m__HBool113Original.Equals(dsDefault.Db.GetBooleanNE(r, 190)) OrElse
                    Not m__HBool114Original.Equals(dsDefault.Db.GetBooleanNE(r, 191)) OrElse
                    Not m__HBool115Original.Equals(dsDefault.Db.GetBooleanNE(r, 192)) Then
                    ' If the flag is still False here, 10 numerics, 40 texts and 115 booleans, 165
                    ' columns in all, have matched.
                    _Condition = True
                End If
                ' HNumeric11 follows the 66 booleans HBool50-115, so its ordinal is 127 + 66 =
                ' 193. HNumeric44 ends at 226, which leaves 227 for ClientHistoryGUID.
                If _Condition OrElse
                    Not m__HNumeric11Original.Equals(dsDefault.Db.GetDecimalNE(r, 193)) OrElse
                    Not m__HNumeric12Original.Equals(dsDefault.Db.GetDecimalNE(r, 194)) OrElse
                    Not m__HNumeric13Original.Equals(dsDefault.Db.GetDecimalNE(r, 195)) OrElse
                    Not m__HNumeric14Original.Equals(dsDefault.Db.GetDecimalNE(r, 196)) OrElse
                    Not m__HNumeric15Original.Equals(dsDefault.Db.GetDecimalNE(r, 197)) Then
                    ' A change in HNumeric11, read from ordinal 193, raises the flag before
                    ' HNumeric12-15 are read.
                    _Condition = True
                End If
                ' HNumeric11-44 sit at ordinal N + 182, so HNumeric16 reads 198 and HNumeric20
                ' reads 202.
                If _Condition OrElse
                    Not m__HNumeric16Original.Equals(dsDefault.Db.GetDecimalNE(r, 198)) OrElse
                    Not m__HNumeric17Original.Equals(dsDefault.Db.GetDecimalNE(r, 199)) OrElse
                    Not m__HNumeric18Original.Equals(dsDefault.Db.GetDecimalNE(r, 200)) OrElse
                    Not m__HNumeric19Original.Equals(dsDefault.Db.GetDecimalNE(r, 201)) OrElse
                    Not m__HNumeric20Original.Equals(dsDefault.Db.GetDecimalNE(r, 202)) Then
                    _Condition = True
                End If
                ' HNumeric21-25 map to 203-207.
                If _Condition OrElse
                    Not m__HNumeric21Original.Equals(dsDefault.Db.GetDecimalNE(r, 203)) OrElse
                    Not m__HNumeric22Original.Equals(dsDefault.Db.GetDecimalNE(r, 204)) OrElse
                    Not m__HNumeric23Original.Equals(dsDefault.Db.GetDecimalNE(r, 205)) OrElse
                    Not m__HNumeric24Original.Equals(dsDefault.Db.GetDecimalNE(r, 206)) OrElse
                    Not m__HNumeric25Original.Equals(dsDefault.Db.GetDecimalNE(r, 207)) Then
                    _Condition = True
                End If
                ' HNumeric26-30 map to 208-212. HNumeric30 is 30 + 182 = 212.
                If _Condition OrElse
                    Not m__HNumeric26Original.Equals(dsDefault.Db.GetDecimalNE(r, 208)) OrElse
                    Not m__HNumeric27Original.Equals(dsDefault.Db.GetDecimalNE(r, 209)) OrElse
                    Not m__HNumeric28Original.Equals(dsDefault.Db.GetDecimalNE(r, 210)) OrElse
                    Not m__HNumeric29Original.Equals(dsDefault.Db.GetDecimalNE(r, 211)) OrElse
                    Not m__HNumeric30Original.Equals(dsDefault.Db.GetDecimalNE(r, 212)) Then
                    _Condition = True
                End If
                ' HNumeric31-35 map to 213-217.
                If _Condition OrElse
                    Not m__HNumeric31Original.Equals(dsDefault.Db.GetDecimalNE(r, 213)) OrElse
                    Not m__HNumeric32Original.Equals(dsDefault.Db.GetDecimalNE(r, 214)) OrElse
                    Not m__HNumeric33Original.Equals(dsDefault.Db.GetDecimalNE(r, 215)) OrElse
                    Not m__HNumeric34Original.Equals(dsDefault.Db.GetDecimalNE(r, 216)) OrElse
                    Not m__HNumeric35Original.Equals(dsDefault.Db.GetDecimalNE(r, 217)) Then
                    _Condition = True
                End If
                ' HNumeric36-40 map to 218-222.
                If _Condition OrElse
                    Not m__HNumeric36Original.Equals(dsDefault.Db.GetDecimalNE(r, 218)) OrElse
                    Not m__HNumeric37Original.Equals(dsDefault.Db.GetDecimalNE(r, 219)) OrElse
                    Not m__HNumeric38Original.Equals(dsDefault.Db.GetDecimalNE(r, 220)) OrElse
                    Not m__HNumeric39Original.Equals(dsDefault.Db.GetDecimalNE(r, 221)) OrElse
                    Not m__HNumeric40Original.Equals(dsDefault.Db.GetDecimalNE(r, 222)) Then
                    ' The numeric getter used throughout is GetDecimalNE. A numeric column read
                    ' through another getter would no longer match the pattern of the other
                    ' comparisons.
                    _Condition = True
                End If
                ' HNumeric45 drops back to ordinal 27, just after the 26 dates HDate15-40 (0-25)
                ' and ClientGUID (26). HNumeric44, just before it, is at 226.
                If _Condition OrElse
                    Not m__HNumeric41Original.Equals(dsDefault.Db.GetDecimalNE(r, 223)) OrElse
                    Not m__HNumeric42Original.Equals(dsDefault.Db.GetDecimalNE(r, 224)) OrElse
                    Not m__HNumeric43Original.Equals(dsDefault.Db.GetDecimalNE(r, 225)) OrElse
                    Not m__HNumeric44Original.Equals(dsDefault.Db.GetDecimalNE(r, 226)) OrElse
                    Not m__HNumeric45Original.Equals(dsDefault.Db.GetDecimalNE(r, 27)) Then
                    ' Two formulas meet in this block: N + 182 for HNumeric41-44 and N - 18 for
                    ' HNumeric45, where 45 - 18 = 27.
                    _Condition = True
                End If
                ' HNumeric45-90 sit at ordinal N - 18, so HNumeric46 reads 28 and HNumeric50 reads
                ' 32.
                If _Condition OrElse
                    Not m__HNumeric46Original.Equals(dsDefault.Db.GetDecimalNE(r, 28)) OrElse
                    Not m__HNumeric47Original.Equals(dsDefault.Db.GetDecimalNE(r, 29)) OrElse
                    Not m__HNumeric48Original.Equals(dsDefault.Db.GetDecimalNE(r, 30)) OrElse
                    Not m__HNumeric49Original.Equals(dsDefault.Db.GetDecimalNE(r, 31)) OrElse
                    Not m__HNumeric50Original.Equals(dsDefault.Db.GetDecimalNE(r, 32)) Then
                    ' Once raised in this run, the flag also skips every text and date read that
                    ' follows, because all of them come in later blocks.
                    _Condition = True
                End If
                ' HNumeric51-55 map to 33-37.
                If _Condition OrElse
                    Not m__HNumeric51Original.Equals(dsDefault.Db.GetDecimalNE(r, 33)) OrElse
                    Not m__HNumeric52Original.Equals(dsDefault.Db.GetDecimalNE(r, 34)) OrElse
                    Not m__HNumeric53Original.Equals(dsDefault.Db.GetDecimalNE(r, 35)) OrElse
                    Not m__HNumeric54Original.Equals(dsDefault.Db.GetDecimalNE(r, 36)) OrElse
                    Not m__HNumeric55Original.Equals(dsDefault.Db.GetDecimalNE(r, 37)) Then
                    _Condition = True
                End If
                ' HNumeric56-60 map to 38-42. HNumeric60 is 60 - 18 = 42.
                If _Condition OrElse
                    Not m__HNumeric56Original.Equals(dsDefault.Db.GetDecimalNE(r, 38)) OrElse
                    Not m__HNumeric57Original.Equals(dsDefault.Db.GetDecimalNE(r, 39)) OrElse
                    Not m__HNumeric58Original.Equals(dsDefault.Db.GetDecimalNE(r, 40)) OrElse
                    Not m__HNumeric59Original.Equals(dsDefault.Db.GetDecimalNE(r, 41)) OrElse
                    Not m__HNumeric60Original.Equals(dsDefault.Db.GetDecimalNE(r, 42)) Then
                    _Condition = True
                End If
                ' HNumeric61-65 map to 43-47.
                If _Condition OrElse
                    Not m__HNumeric61Original.Equals(dsDefault.Db.GetDecimalNE(r, 43)) OrElse
                    Not m__HNumeric62Original.Equals(dsDefault.Db.GetDecimalNE(r, 44)) OrElse
                    Not m__HNumeric63Original.Equals(dsDefault.Db.GetDecimalNE(r, 45)) OrElse
                    Not m__HNumeric64Original.Equals(dsDefault.Db.GetDecimalNE(r, 46)) OrElse
                    Not m__HNumeric65Original.Equals(dsDefault.Db.GetDecimalNE(r, 47)) Then
                    _Condition = True
                End If
                ' HNumeric66-70 map to 48-52.
                If _Condition OrElse
                    Not m__HNumeric66Original.Equals(dsDefault.Db.GetDecimalNE(r, 48)) OrElse
                    Not m__HNumeric67Original.Equals(dsDefault.Db.GetDecimalNE(r, 49)) OrElse
                    Not m__HNumeric68Original.Equals(dsDefault.Db.GetDecimalNE(r, 50)) OrElse
                    Not m__HNumeric69Original.Equals(dsDefault.Db.GetDecimalNE(r, 51)) OrElse
                    Not m__HNumeric70Original.Equals(dsDefault.Db.GetDecimalNE(r, 52)) Then
                    _Condition = True
                End If
                ' HNumeric71-75 map to 53-57. HNumeric75 is 75 - 18 = 57.
                If _Condition OrElse
                    Not m__HNumeric71Original.Equals(dsDefault.Db.GetDecimalNE(r, 53)) OrElse
                    Not m__HNumeric72Original.Equals(dsDefault.Db.GetDecimalNE(r, 54)) OrElse
                    Not m__HNumeric73Original.Equals(dsDefault.Db.GetDecimalNE(r, 55)) OrElse
                    Not m__HNumeric74Original.Equals(dsDefault.Db.GetDecimalNE(r, 56)) OrElse
                    Not m__HNumeric75Original.Equals(dsDefault.Db.GetDecimalNE(r, 57)) Then
                    _Condition = True
                End If
                ' HNumeric76-80 map to 58-62.
                If _Condition OrElse
                    Not m__HNumeric76Original.Equals(dsDefault.Db.GetDecimalNE(r, 58)) OrElse
                    Not m__HNumeric77Original.Equals(dsDefault.Db.GetDecimalNE(r, 59)) OrElse
                    Not m__HNumeric78Original.Equals(dsDefault.Db.GetDecimalNE(r, 60)) OrElse
                    Not m__HNumeric79Original.Equals(dsDefault.Db.GetDecimalNE(r, 61)) OrElse
                    Not m__HNumeric80Original.Equals(dsDefault.Db.GetDecimalNE(r, 62)) Then
                    _Condition = True
                End If
                ' HNumeric81-85 map to 63-67.
                If _Condition OrElse
                    Not m__HNumeric81Original.Equals(dsDefault.Db.GetDecimalNE(r, 63)) OrElse
                    Not m__HNumeric82Original.Equals(dsDefault.Db.GetDecimalNE(r, 64)) OrElse
                    Not m__HNumeric83Original.Equals(dsDefault.Db.GetDecimalNE(r, 65)) OrElse
                    Not m__HNumeric84Original.Equals(dsDefault.Db.GetDecimalNE(r, 66)) OrElse
                    Not m__HNumeric85Original.Equals(dsDefault.Db.GetDecimalNE(r, 67)) Then
                    _Condition = True
                End If
                ' HNumeric86-90 map to 68-72. HNumeric90 at 72 is followed directly in the SELECT
                ' by HText41 at 73.
                If _Condition OrElse
                    Not m__HNumeric86Original.Equals(dsDefault.Db.GetDecimalNE(r, 68)) OrElse
                    Not m__HNumeric87Original.Equals(dsDefault.Db.GetDecimalNE(r, 69)) OrElse
                    Not m__HNumeric88Original.Equals(dsDefault.Db.GetDecimalNE(r, 70)) OrElse
                    Not m__HNumeric89Original.Equals(dsDefault.Db.GetDecimalNE(r, 71)) OrElse
                    Not m__HNumeric90Original.Equals(dsDefault.Db.GetDecimalNE(r, 72)) Then
                    ' Still False here means 165 plus the 80 numerics HNumeric11-90, 245 columns
                    ' in all, have matched.
                    _Condition = True
                End If
                ' HText41 starts at 73, which is 27 plus the 46 numerics HNumeric45-90.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText41Original, dsDefault.Db.GetStringNE(r, 73)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText42Original, dsDefault.Db.GetStringNE(r, 74)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText43Original, dsDefault.Db.GetStringNE(r, 75)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText44Original, dsDefault.Db.GetStringNE(r, 76)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText45Original, dsDefault.Db.GetStringNE(r, 77)) Then
                    ' A change in HText41, read from ordinal 73, raises the flag before HText42-45
                    ' are read.
                    _Condition = True
                End If
                ' HText41-80 sit at ordinal N + 32, so HText46 reads 78 and HText50 reads 82.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText46Original, dsDefault.Db.GetStringNE(r, 78)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText47Original, dsDefault.Db.GetStringNE(r, 79)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText48Original, dsDefault.Db.GetStringNE(r, 80)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText49Original, dsDefault.Db.GetStringNE(r, 81)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText50Original, dsDefault.Db.GetStringNE(r, 82)) Then
                    _Condition = True
                End If
                ' HText51-55 map to 83-87.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText51Original, dsDefault.Db.GetStringNE(r, 83)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText52Original, dsDefault.Db.GetStringNE(r, 84)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText53Original, dsDefault.Db.GetStringNE(r, 85)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText54Original, dsDefault.Db.GetStringNE(r, 86)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText55Original, dsDefault.Db.GetStringNE(r, 87)) Then
                    _Condition = True
                End If
                ' HText56-60 map to 88-92. HText60 is 60 + 32 = 92.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText56Original, dsDefault.Db.GetStringNE(r, 88)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText57Original, dsDefault.Db.GetStringNE(r, 89)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText58Original, dsDefault.Db.GetStringNE(r, 90)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText59Original, dsDefault.Db.GetStringNE(r, 91)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText60Original, dsDefault.Db.GetStringNE(r, 92)) Then
                    _Condition = True
                End If
                ' HText61-65 map to 93-97.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText61Original, dsDefault.Db.GetStringNE(r, 93)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText62Original, dsDefault.Db.GetStringNE(r, 94)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText63Original, dsDefault.Db.GetStringNE(r, 95)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText64Original, dsDefault.Db.GetStringNE(r, 96)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText65Original, dsDefault.Db.GetStringNE(r, 97)) Then
                    _Condition = True
                End If
                ' HText66-70 map to 98-102.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText66Original, dsDefault.Db.GetStringNE(r, 98)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText67Original, dsDefault.Db.GetStringNE(r, 99)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText68Original, dsDefault.Db.GetStringNE(r, 100)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText69Original, dsDefault.Db.GetStringNE(r, 101)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText70Original, dsDefault.Db.GetStringNE(r, 102)) Then
                    _Condition = True
                End If
                ' HText71-75 map to 103-107.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText71Original, dsDefault.Db.GetStringNE(r, 103)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText72Original, dsDefault.Db.GetStringNE(r, 104)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText73Original, dsDefault.Db.GetStringNE(r, 105)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText74Original, dsDefault.Db.GetStringNE(r, 106)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText75Original, dsDefault.Db.GetStringNE(r, 107)) Then
                    _Condition = True
                End If
                ' HText76-80 map to 108-112. HText80 is 80 + 32 = 112.
                If _Condition OrElse
                    Not StringUtil.ObjectStringEquals(m__HText76Original, dsDefault.Db.GetStringNE(r, 108)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText77Original, dsDefault.Db.GetStringNE(r, 109)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText78Original, dsDefault.Db.GetStringNE(r, 110)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText79Original, dsDefault.Db.GetStringNE(r, 111)) OrElse
                    Not StringUtil.ObjectStringEquals(m__HText80Original, dsDefault.Db.GetStringNE(r, 112)) Then
                    ' Still False here means 245 plus the 40 texts HText41-80, 285 columns in all,
                    ' have matched. Only the 40 dates and ClientGUID remain.
                    _Condition = True
                End If
                ' HDate1 starts at 113, which is 73 plus the 40 texts HText41-80.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate1Original, dsDefault.Db.GetDateTimeNE(r, 113)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate2Original, dsDefault.Db.GetDateTimeNE(r, 114)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate3Original, dsDefault.Db.GetDateTimeNE(r, 115)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate4Original, dsDefault.Db.GetDateTimeNE(r, 116)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate5Original, dsDefault.Db.GetDateTimeNE(r, 117)) Then
                    ' HDate1-5 at 113-117 follow the rule N + 112. Dates go through
                    ' DateTimeUtil.ObjectDateTimeEquals, not Equals.
                    _Condition = True
                End If
                ' HDate1-14 sit at ordinal N + 112, so HDate6 reads 118 and HDate10 reads 122.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate6Original, dsDefault.Db.GetDateTimeNE(r, 118)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate7Original, dsDefault.Db.GetDateTimeNE(r, 119)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate8Original, dsDefault.Db.GetDateTimeNE(r, 120)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate9Original, dsDefault.Db.GetDateTimeNE(r, 121)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate10Original, dsDefault.Db.GetDateTimeNE(r, 122)) Then
                    ' Setting the flag here means no read from the first 27 ordinals of the SELECT
                    ' (HDate15-40 and ClientGUID) takes place.
                    _Condition = True
                End If
                ' HDate15 is ordinal 0, the first column of the SELECT, so this block crosses from
                ' 126 back to the start of the list.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate11Original, dsDefault.Db.GetDateTimeNE(r, 123)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate12Original, dsDefault.Db.GetDateTimeNE(r, 124)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate13Original, dsDefault.Db.GetDateTimeNE(r, 125)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate14Original, dsDefault.Db.GetDateTimeNE(r, 126)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate15Original, dsDefault.Db.GetDateTimeNE(r, 0)) Then
                    ' Two formulas meet here: N + 112 for HDate11-14, where 11 + 112 = 123, and N
                    ' - 15 for HDate15, where 15 - 15 = 0.
                    _Condition = True
                End If
                ' HDate15-40 sit at ordinal N - 15, so HDate16 reads 1 and HDate20 reads 5.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate16Original, dsDefault.Db.GetDateTimeNE(r, 1)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate17Original, dsDefault.Db.GetDateTimeNE(r, 2)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate18Original, dsDefault.Db.GetDateTimeNE(r, 3)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate19Original, dsDefault.Db.GetDateTimeNE(r, 4)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate20Original, dsDefault.Db.GetDateTimeNE(r, 5)) Then
                    ' Example with only HDate18 changed: every column before it in comparison
                    ' order has matched, so this is the first block to raise the flag, and
                    ' ordinals 3-26 beyond it are never read.
                    _Condition = True
                End If
                ' HDate21-25 map to 6-10.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate21Original, dsDefault.Db.GetDateTimeNE(r, 6)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate22Original, dsDefault.Db.GetDateTimeNE(r, 7)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate23Original, dsDefault.Db.GetDateTimeNE(r, 8)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate24Original, dsDefault.Db.GetDateTimeNE(r, 9)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate25Original, dsDefault.Db.GetDateTimeNE(r, 10)) Then
                    _Condition = True
                End If
                ' HDate26-30 map to 11-15. HDate30 is 30 - 15 = 15.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate26Original, dsDefault.Db.GetDateTimeNE(r, 11)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate27Original, dsDefault.Db.GetDateTimeNE(r, 12)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate28Original, dsDefault.Db.GetDateTimeNE(r, 13)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate29Original, dsDefault.Db.GetDateTimeNE(r, 14)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate30Original, dsDefault.Db.GetDateTimeNE(r, 15)) Then
                    _Condition = True
                End If
                ' HDate31-35 map to 16-20.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate31Original, dsDefault.Db.GetDateTimeNE(r, 16)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate32Original, dsDefault.Db.GetDateTimeNE(r, 17)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate33Original, dsDefault.Db.GetDateTimeNE(r, 18)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate34Original, dsDefault.Db.GetDateTimeNE(r, 19)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate35Original, dsDefault.Db.GetDateTimeNE(r, 20)) Then
                    _Condition = True
                End If
                ' HDate36-40 map to 21-25. HDate40 at 25 is the last date before ClientGUID at 26.
                If _Condition OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate36Original, dsDefault.Db.GetDateTimeNE(r, 21)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate37Original, dsDefault.Db.GetDateTimeNE(r, 22)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate38Original, dsDefault.Db.GetDateTimeNE(r, 23)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate39Original, dsDefault.Db.GetDateTimeNE(r, 24)) OrElse
                    Not DateTimeUtil.ObjectDateTimeEquals(m__HDate40Original, dsDefault.Db.GetDateTimeNE(r, 25)) Then
                    ' With this block and the ClientGUID test that follows, every ordinal from 0
                    ' to 326 except ClientHistoryGUID's 227 is used by exactly one comparison. The
                    ' 65 groups of five plus the single ClientGUID test make 326.
                    _Condition = True
                End If
                ' ClientGUID, at ordinal 26, is the last comparison and shares this If with the
                ' flag. A missing row, any differing field and a changed ClientGUID all end in the
                ' same exception.
                If _Condition OrElse Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(r, 26)) Then
                    ' The reader is closed before throwing because the exception skips the Close
                    ' after this block.
                    r.Close()
                    ' Callers get ClientHistoryDataChangedException both when the row is gone and
                    ' when a value differs, and the two cases are not told apart. The message is
                    ' the "waschg" resource formatted with the table name from
                    ' resourceManagerTables.
                    Throw New ClientHistoryDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ClientHistory")))
                End If
                ' On the success path the reader is closed. Inside a transaction the row stays
                ' locked, because SQL Server holds an UPDLOCK until that transaction commits or
                ' rolls back. The update or delete that follows then works on the values just
                ' checked.
                r.Close()
            End If
        End Sub


    End Class
#End Region

End Namespace
