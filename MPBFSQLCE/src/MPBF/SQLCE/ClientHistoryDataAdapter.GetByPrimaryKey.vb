' Loads one ClientHistory record by its key into the adapter's current row, inside the Partial
' ClientHistoryDataAdapter class that implements IDataAdapter and IClientHistoryDataAdapter.
' GetByPrimaryKey works only on class-level state: connDefault supplies the command, dsDefault.Db
' supplies the typed getters that turn reader columns into field values, rowClientHistory carries
' the key in and the record out, and RcdFound21 reports the outcome. connDefault, dsDefault and
' rowClientHistory are used without a Nothing check, so all three must be set before the call. The
' key goes from the row into the one parameter, through FetchData, and the columns come back into
' that same row.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports DeKlarit.Security
Namespace MPBF.SQLCE
 Partial Public Class ClientHistoryDataAdapter
	Implements System.Data.IDataAdapter, IClientHistoryDataAdapter
	
#Region "Main SELECT Datareader Command, Command, Parameters "
	
	
	#Region " FetchData IClientHistoryDataAdapter members"
	

	' Load record based on Primary Key
	Private Sub GetByPrimaryKey()
		' Reads the ClientHistory record whose ClientHistoryGUID equals the value already in
		' rowClientHistory. On a match it copies all 327 selected columns into the row and sets
		' RcdFound21 to 1. On no match it only sets RcdFound21 to 0.
		Dim datareader As IDataReader
		' Typed as ReadWriteCommand, so SetParameterGuid, FetchData, HasMoreRows and IDbCommand
		' are called on it directly with no cast. The variable is assigned afresh from
		' connDefault.GetNewCommand on every call.
		Dim cmdPrimaryKey As Deklarit.Data.ReadWriteCommand
		' Built only from string literals, so the record key never becomes part of the SQL text.
		' The key reaches the query only through the parameter bound at index 0.
		Dim sPrimaryKey as String
		' The SELECT list order fixes every ordinal read below: the Nth column named here is read
		' at ordinal N-1. There are 327 columns, from HDate15 at 0 to HBool49 at 326. Inserting,
		' removing or moving a column shifts every later ordinal and silently puts values in the
		' wrong fields. For example, a new column placed before HNumeric45 would be read at 27
		' into HNumeric45, and each later field would move one column over. The single positional
		' ? at the end is bound through parameter index 0 below.
		sPrimaryKey = " SELECT [HDate15], [HDate16], [HDate17], [HDate18], [HDate19], [HDate20], [HDate21], [HDate22]" & _
		", [HDate23], [HDate24], [HDate25], [HDate26], [HDate27], [HDate28], [HDate29], [HDate30], [HDate31], [HDate32]" & _
		", [HDate33], [HDate34], [HDate35], [HDate36], [HDate37], [HDate38], [HDate39], [HDate40], [ClientGUID], [HNumeric45]" & _
		", [HNumeric46], [HNumeric47], [HNumeric48], [HNumeric49], [HNumeric50], [HNumeric51], [HNumeric52], [HNumeric53]" & _
		", [HNumeric54], [HNumeric55], [HNumeric56], [HNumeric57], [HNumeric58], [HNumeric59], [HNumeric60], [HNumeric61]" & _
		", [HNumeric62], [HNumeric63], [HNumeric64], [HNumeric65], [HNumeric66], [HNumeric67], [HNumeric68], [HNumeric69]" & _
		", [HNumeric70], [HNumeric71], [HNumeric72], [HNumeric73], [HNumeric74], [HNumeric75], [HNumeric76], [HNumeric77]" & _
		", [HNumeric78], [HNumeric79], [HNumeric80], [HNumeric81], [HNumeric82], [HNumeric83], [HNumeric84], [HNumeric85]" & _
		", [HNumeric86], [HNumeric87], [HNumeric88], [HNumeric89], [HNumeric90], [HText41], [HText42], [HText43], [HText44]" & _
		", [HText45], [HText46], [HText47], [HText48], [HText49], [HText50], [HText51], [HText52], [HText53], [HText54], [HText55]" & _
		", [HText56], [HText57], [HText58], [HText59], [HText60], [HText61], [HText62], [HText63], [HText64], [HText65], [HText66]" & _
		", [HText67], [HText68], [HText69], [HText70], [HText71], [HText72], [HText73], [HText74], [HText75], [HText76], [HText77], [HText78]" & _
		", [HText79], [HText80], [HDate1], [HDate2], [HDate3], [HDate4], [HDate5], [HDate6], [HDate7], [HDate8], [HDate9]" & _
		", [HDate10], [HDate11], [HDate12], [HDate13], [HDate14], [HBool50], [HBool51], [HBool52], [HBool53], [HBool54], [HBool55]" & _
		", [HBool56], [HBool57], [HBool58], [HBool59], [HBool60], [HBool61], [HBool62], [HBool63], [HBool64], [HBool65], [HBool66]" & _
		", [HBool67], [HBool68], [HBool69], [HBool70], [HBool71], [HBool72], [HBool73], [HBool74],  " & _
		"[HBool75], [HBool76], [HBool77], [HBool78], [HBool79], [HBool80], [HBool81], [HBool82], [HBool83], [HBool84]" & _
		", [HBool85], [HBool86], [HBool87], [HBool88], [HBool89], [HBool90], [HBool91], [HBool92], [HBool93], [HBool94], [HBool95]" & _
		", [HBool96], [HBool97], [HBool98], [HBool99], [HBool100], [HBool101], [HBool102], [HBool103], [HBool104], [HBool105], [HBool106]" & _
		", [HBool107], [HBool108], [HBool109], [HBool110], [HBool111], [HBool112], [HBool113], [HBool114], [HBool115], [HNumeric11], [HNumeric12]" & _
		", [HNumeric13], [HNumeric14], [HNumeric15], [HNumeric16], [HNumeric17], [HNumeric18], [HNumeric19], [HNumeric20], [HNumeric21], [HNumeric22]" & _
		", [HNumeric23], [HNumeric24], [HNumeric25], [HNumeric26], [HNumeric27], [HNumeric28], [HNumeric29], [HNumeric30], [HNumeric31], [HNumeric32]" & _
		", [HNumeric33], [HNumeric34], [HNumeric35], [HNumeric36], [HNumeric37], [HNumeric38], [HNumeric39], [HNumeric40], [HNumeric41], [HNumeric42]" & _
		", [HNumeric43], [HNumeric44], [ClientHistoryGUID], [HNumeric1], [HNumeric2], [HNumeric3], [HNumeric4], [HNumeric5]" & _
		", [HNumeric6], [HNumeric7], [HNumeric8], [HNumeric9], [HNumeric10], [HText1], [HText2], [HText3], [HText4], [HText5], [HText6]" & _
		", [HText7], [HText8], [HText9], [HText10], [HText11], [HText12], [HText13], [HText14], [HText15], [HText16], [HText17], [HText18]" & _
		", [HText19], [HText20], [HText21], [HText22], [HText23], [HText24], [HText25], [HText26], [HText27], [HText28], [HText29], [HText30]" & _
		", [HText31], [HText32], [HText33], [HText34], [HText35], [HText36], [HText37], [HText38], [HText39], [HText40]" & _
		", [HBool1], [HBool2], [HBool3], [HBool4], [HBool5], [HBool6], [HBool7], [HBool8], [HBool9], [HBool10], [HBool11]" & _
		", [HBool12], [HBool13], [HBool14], [HBool15], [HBool16], [HBool17], [HBool18], [HBool19], [HBool20], [HBool21], [HBool22]" & _
		", [HBool23], [HBool24], [HBool25], [HBool26], [HBool27], [HBool28], [HBool29], [HBool30], [HBool31], [HBool32], [HBool33]" & _
		", [HBool34], [HBool35], [HBool36], [HBool37], [HBool38], [HBool39], [HBool40], [HBool41], [HBool42], [HBool43], [HBool44]" & _
		", [HBool45], [HBool46], [HBool47], [HBool48], [HBool49] FROM [ClientHistory]" & _
		" WHERE [ClientHistoryGUID] = ? "

		' The command text is the fixed string above, and only the key value changes between
		' calls.
		cmdPrimaryKey = connDefault.GetNewCommand(sPrimaryKey, False)
		' The parameter is added only when the command has none. If the same command object comes
		' back on a later call, a second ClientHistoryGUID parameter is not stacked onto it, and
		' index 0 keeps pointing at the one the query uses.
		If cmdPrimaryKey.IDbCommand.Parameters.Count = 0 Then
			' The parameter is typed UniqueIdentifier to match the Guid that SetParameterGuid
			' binds. Binding below goes by index 0, not by this name.
			cmdPrimaryKey.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHistoryGUID", SqlDbType.UniqueIdentifier))
		End If
		' The lookup key is taken from the row's own ClientHistoryGUID, so the caller must set
		' that column before calling. Index 0 is the only parameter and matches the single ? in
		' the WHERE clause.
		cmdPrimaryKey.SetParameterGuid(0, rowClientHistory("ClientHistoryGUID"))

		' The reader and the command are used together below: HasMoreRows is asked of the command,
		' while values are taken from this reader by ordinal.
		datareader = cmdPrimaryKey.FetchData()

		' Only the first result row is read. ClientHistoryGUID is matched for equality, so a
		' unique key yields at most one row. If several rows shared a key, the later ones would be
		' ignored.
		If cmdPrimaryKey.HasMoreRows Then
			' RcdFound21 is 1 only on this path and 0 on the other. Callers learn from this flag
			' whether the fields below were filled from storage.
			RcdFound21 = 1
			' Ordinals 0 to 25 are HDate15 to HDate40, 26 columns in the order of the SELECT. Each
			' uses the DateTime getter, so the getter type must match the column type as well as
			' the position.
			rowClientHistory("HDate15") = dsDefault.Db.GetDateTimeNE(datareader, 0)
			' Within this block the ordinal is the field number minus 15, so HDate16 reads 16 - 15
			' = 1. Each line's ordinal is also one more than the line above. That second check
			' holds for every read in the method, from 0 up to 326, with no gaps or repeats.
			rowClientHistory("HDate16") = dsDefault.Db.GetDateTimeNE(datareader, 1)
			rowClientHistory("HDate17") = dsDefault.Db.GetDateTimeNE(datareader, 2)
			rowClientHistory("HDate18") = dsDefault.Db.GetDateTimeNE(datareader, 3)
			rowClientHistory("HDate19") = dsDefault.Db.GetDateTimeNE(datareader, 4)
			' HDate20 reads ordinal 5, since 20 - 15 = 5. Every column in this run uses the same
			' DateTime getter, so a wrong ordinal here reads a neighbouring date into this field
			' and raises no type error.
			rowClientHistory("HDate20") = dsDefault.Db.GetDateTimeNE(datareader, 5)
			rowClientHistory("HDate21") = dsDefault.Db.GetDateTimeNE(datareader, 6)
			rowClientHistory("HDate22") = dsDefault.Db.GetDateTimeNE(datareader, 7)
			rowClientHistory("HDate23") = dsDefault.Db.GetDateTimeNE(datareader, 8)
			rowClientHistory("HDate24") = dsDefault.Db.GetDateTimeNE(datareader, 9)
			' RcdFound21 is already 1 at this point. If a getter on this line or any later one
			' throws, the flag still reads 1, fields read before it hold the new values, and that
			' field and every one after it keep their earlier values. HDate25 is at 25 - 15 = 10.
			rowClientHistory("HDate25") = dsDefault.Db.GetDateTimeNE(datareader, 10)
			rowClientHistory("HDate26") = dsDefault.Db.GetDateTimeNE(datareader, 11)
			rowClientHistory("HDate27") = dsDefault.Db.GetDateTimeNE(datareader, 12)
			rowClientHistory("HDate28") = dsDefault.Db.GetDateTimeNE(datareader, 13)
			rowClientHistory("HDate29") = dsDefault.Db.GetDateTimeNE(datareader, 14)
			rowClientHistory("HDate30") = dsDefault.Db.GetDateTimeNE(datareader, 15)
			' HDate31 reads ordinal 16, since 31 - 15 = 16.
			rowClientHistory("HDate31") = dsDefault.Db.GetDateTimeNE(datareader, 16)
			rowClientHistory("HDate32") = dsDefault.Db.GetDateTimeNE(datareader, 17)
			rowClientHistory("HDate33") = dsDefault.Db.GetDateTimeNE(datareader, 18)
			' HDate34 reads ordinal 19, since 34 - 15 = 19. That is the twentieth name in the
			' SELECT list.
			rowClientHistory("HDate34") = dsDefault.Db.GetDateTimeNE(datareader, 19)
			rowClientHistory("HDate35") = dsDefault.Db.GetDateTimeNE(datareader, 20)
			rowClientHistory("HDate36") = dsDefault.Db.GetDateTimeNE(datareader, 21)
			' HDate37 reads ordinal 22, since 37 - 15 = 22.
			rowClientHistory("HDate37") = dsDefault.Db.GetDateTimeNE(datareader, 22)
			rowClientHistory("HDate38") = dsDefault.Db.GetDateTimeNE(datareader, 23)
			rowClientHistory("HDate39") = dsDefault.Db.GetDateTimeNE(datareader, 24)
			' HDate40 at 25 is the last date in this run. The SELECT goes on to ClientGUID at 26,
			' not to HDate41. The remaining dates, HDate1 to HDate14, appear much later in the
			' list.
			rowClientHistory("HDate40") = dsDefault.Db.GetDateTimeNE(datareader, 25)
			' ClientGUID at 26 breaks the date block and uses the Guid getter. A block rewrite
			' that assumed 26 was still a date or a numeric would read it with the wrong type.
			rowClientHistory("ClientGUID") = dsDefault.Db.GetGuidNE(datareader, 26)
			' Ordinals 27 to 72 are HNumeric45 to HNumeric90, 46 decimal columns. The count check
			' is 27 + 45 = 72.
			rowClientHistory("HNumeric45") = dsDefault.Db.GetDecimalNE(datareader, 27)
			' Within this block the ordinal is the field number minus 18, so HNumeric46 reads 46 -
			' 18 = 28 and HNumeric90 reads 72. The offset differs from the date block's 15 because
			' ClientGUID takes up ordinal 26. Offsets therefore cannot be carried from one block
			' to the next.
			rowClientHistory("HNumeric46") = dsDefault.Db.GetDecimalNE(datareader, 28)
			rowClientHistory("HNumeric47") = dsDefault.Db.GetDecimalNE(datareader, 29)
			rowClientHistory("HNumeric48") = dsDefault.Db.GetDecimalNE(datareader, 30)
			rowClientHistory("HNumeric49") = dsDefault.Db.GetDecimalNE(datareader, 31)
			rowClientHistory("HNumeric50") = dsDefault.Db.GetDecimalNE(datareader, 32)
			rowClientHistory("HNumeric51") = dsDefault.Db.GetDecimalNE(datareader, 33)
			' HNumeric52 reads ordinal 34, since 52 - 18 = 34.
			rowClientHistory("HNumeric52") = dsDefault.Db.GetDecimalNE(datareader, 34)
			rowClientHistory("HNumeric53") = dsDefault.Db.GetDecimalNE(datareader, 35)
			rowClientHistory("HNumeric54") = dsDefault.Db.GetDecimalNE(datareader, 36)
			rowClientHistory("HNumeric55") = dsDefault.Db.GetDecimalNE(datareader, 37)
			rowClientHistory("HNumeric56") = dsDefault.Db.GetDecimalNE(datareader, 38)
			rowClientHistory("HNumeric57") = dsDefault.Db.GetDecimalNE(datareader, 39)
			rowClientHistory("HNumeric58") = dsDefault.Db.GetDecimalNE(datareader, 40)
			' HNumeric59 reads ordinal 41, since 59 - 18 = 41. Its neighbours are all decimals, so
			' an ordinal off by one here would swap two numeric values without any failure.
			rowClientHistory("HNumeric59") = dsDefault.Db.GetDecimalNE(datareader, 41)
			rowClientHistory("HNumeric60") = dsDefault.Db.GetDecimalNE(datareader, 42)
			rowClientHistory("HNumeric61") = dsDefault.Db.GetDecimalNE(datareader, 43)
			rowClientHistory("HNumeric62") = dsDefault.Db.GetDecimalNE(datareader, 44)
			rowClientHistory("HNumeric63") = dsDefault.Db.GetDecimalNE(datareader, 45)
			rowClientHistory("HNumeric64") = dsDefault.Db.GetDecimalNE(datareader, 46)
			rowClientHistory("HNumeric65") = dsDefault.Db.GetDecimalNE(datareader, 47)
			' HNumeric66 reads 66 - 18 = 48, the forty-ninth name in the SELECT list.
			rowClientHistory("HNumeric66") = dsDefault.Db.GetDecimalNE(datareader, 48)
			rowClientHistory("HNumeric67") = dsDefault.Db.GetDecimalNE(datareader, 49)
			rowClientHistory("HNumeric68") = dsDefault.Db.GetDecimalNE(datareader, 50)
			rowClientHistory("HNumeric69") = dsDefault.Db.GetDecimalNE(datareader, 51)
			rowClientHistory("HNumeric70") = dsDefault.Db.GetDecimalNE(datareader, 52)
			rowClientHistory("HNumeric71") = dsDefault.Db.GetDecimalNE(datareader, 53)
			rowClientHistory("HNumeric72") = dsDefault.Db.GetDecimalNE(datareader, 54)
			' HNumeric73 reads ordinal 55, since 73 - 18 = 55.
			rowClientHistory("HNumeric73") = dsDefault.Db.GetDecimalNE(datareader, 55)
			rowClientHistory("HNumeric74") = dsDefault.Db.GetDecimalNE(datareader, 56)
			rowClientHistory("HNumeric75") = dsDefault.Db.GetDecimalNE(datareader, 57)
			rowClientHistory("HNumeric76") = dsDefault.Db.GetDecimalNE(datareader, 58)
			rowClientHistory("HNumeric77") = dsDefault.Db.GetDecimalNE(datareader, 59)
			rowClientHistory("HNumeric78") = dsDefault.Db.GetDecimalNE(datareader, 60)
			rowClientHistory("HNumeric79") = dsDefault.Db.GetDecimalNE(datareader, 61)
			' HNumeric80 reads ordinal 62, since 80 - 18 = 62.
			rowClientHistory("HNumeric80") = dsDefault.Db.GetDecimalNE(datareader, 62)
			rowClientHistory("HNumeric81") = dsDefault.Db.GetDecimalNE(datareader, 63)
			rowClientHistory("HNumeric82") = dsDefault.Db.GetDecimalNE(datareader, 64)
			rowClientHistory("HNumeric83") = dsDefault.Db.GetDecimalNE(datareader, 65)
			rowClientHistory("HNumeric84") = dsDefault.Db.GetDecimalNE(datareader, 66)
			' HNumeric85 reads 85 - 18 = 67. The last decimal of this run of 46 is HNumeric90 at
			' 72.
			rowClientHistory("HNumeric85") = dsDefault.Db.GetDecimalNE(datareader, 67)
			rowClientHistory("HNumeric86") = dsDefault.Db.GetDecimalNE(datareader, 68)
			rowClientHistory("HNumeric87") = dsDefault.Db.GetDecimalNE(datareader, 69)
			rowClientHistory("HNumeric88") = dsDefault.Db.GetDecimalNE(datareader, 70)
			rowClientHistory("HNumeric89") = dsDefault.Db.GetDecimalNE(datareader, 71)
			' HNumeric90 at 72 closes the high numeric run. Ordinal 73 begins the text columns, so
			' the getter changes from decimal to string on the next line.
			rowClientHistory("HNumeric90") = dsDefault.Db.GetDecimalNE(datareader, 72)
			' Ordinals 73 to 112 are HText41 to HText80, 40 string columns. The count check is 73
			' + 39 = 112.
			rowClientHistory("HText41") = dsDefault.Db.GetStringNE(datareader, 73)
			' Within this block the ordinal is the field number plus 32, so HText42 reads 42 + 32
			' = 74 and HText80 reads 112. Every line in the block uses the string getter.
			rowClientHistory("HText42") = dsDefault.Db.GetStringNE(datareader, 74)
			rowClientHistory("HText43") = dsDefault.Db.GetStringNE(datareader, 75)
			rowClientHistory("HText44") = dsDefault.Db.GetStringNE(datareader, 76)
			rowClientHistory("HText45") = dsDefault.Db.GetStringNE(datareader, 77)
			rowClientHistory("HText46") = dsDefault.Db.GetStringNE(datareader, 78)
			rowClientHistory("HText47") = dsDefault.Db.GetStringNE(datareader, 79)
			rowClientHistory("HText48") = dsDefault.Db.GetStringNE(datareader, 80)
			' HText49 reads ordinal 81, since 49 + 32 = 81.
			rowClientHistory("HText49") = dsDefault.Db.GetStringNE(datareader, 81)
			rowClientHistory("HText50") = dsDefault.Db.GetStringNE(datareader, 82)
			rowClientHistory("HText51") = dsDefault.Db.GetStringNE(datareader, 83)
			rowClientHistory("HText52") = dsDefault.Db.GetStringNE(datareader, 84)
			rowClientHistory("HText53") = dsDefault.Db.GetStringNE(datareader, 85)
			rowClientHistory("HText54") = dsDefault.Db.GetStringNE(datareader, 86)
			rowClientHistory("HText55") = dsDefault.Db.GetStringNE(datareader, 87)
			rowClientHistory("HText56") = dsDefault.Db.GetStringNE(datareader, 88)
			' HText57 reads ordinal 89, since 57 + 32 = 89.
			rowClientHistory("HText57") = dsDefault.Db.GetStringNE(datareader, 89)
			rowClientHistory("HText58") = dsDefault.Db.GetStringNE(datareader, 90)
			rowClientHistory("HText59") = dsDefault.Db.GetStringNE(datareader, 91)
			rowClientHistory("HText60") = dsDefault.Db.GetStringNE(datareader, 92)
			rowClientHistory("HText61") = dsDefault.Db.GetStringNE(datareader, 93)
			rowClientHistory("HText62") = dsDefault.Db.GetStringNE(datareader, 94)
			rowClientHistory("HText63") = dsDefault.Db.GetStringNE(datareader, 95)
			rowClientHistory("HText64") = dsDefault.Db.GetStringNE(datareader, 96)
			' HText65 reads ordinal 97, since 65 + 32 = 97.
			rowClientHistory("HText65") = dsDefault.Db.GetStringNE(datareader, 97)
			rowClientHistory("HText66") = dsDefault.Db.GetStringNE(datareader, 98)
			rowClientHistory("HText67") = dsDefault.Db.GetStringNE(datareader, 99)
			rowClientHistory("HText68") = dsDefault.Db.GetStringNE(datareader, 100)
			rowClientHistory("HText69") = dsDefault.Db.GetStringNE(datareader, 101)
			rowClientHistory("HText70") = dsDefault.Db.GetStringNE(datareader, 102)
			rowClientHistory("HText71") = dsDefault.Db.GetStringNE(datareader, 103)
			rowClientHistory("HText72") = dsDefault.Db.GetStringNE(datareader, 104)
			' HText73 reads ordinal 105, since 73 + 32 = 105.
			rowClientHistory("HText73") = dsDefault.Db.GetStringNE(datareader, 105)
			rowClientHistory("HText74") = dsDefault.Db.GetStringNE(datareader, 106)
			rowClientHistory("HText75") = dsDefault.Db.GetStringNE(datareader, 107)
			rowClientHistory("HText76") = dsDefault.Db.GetStringNE(datareader, 108)
			rowClientHistory("HText77") = dsDefault.Db.GetStringNE(datareader, 109)
			rowClientHistory("HText78") = dsDefault.Db.GetStringNE(datareader, 110)
			rowClientHistory("HText79") = dsDefault.Db.GetStringNE(datareader, 111)
			' HText80 at 112 ends the high text run. HText1 to HText40 come much later, at 238 to
			' 277, so in ordinal order the texts run 41 to 80 first and then 1 to 40.
			rowClientHistory("HText80") = dsDefault.Db.GetStringNE(datareader, 112)
			' HDate1 to HDate14 come after the higher-numbered dates in the SELECT, at ordinals
			' 113 to 126. Field number and ordinal therefore do not run together, so HDate1 is
			' 113, not 0.
			rowClientHistory("HDate1") = dsDefault.Db.GetDateTimeNE(datareader, 113)
			' Within this block the ordinal is the field number plus 112, so HDate2 reads 2 + 112
			' = 114 and HDate14 reads 126. After the string run, the getter returns to DateTime
			' here.
			rowClientHistory("HDate2") = dsDefault.Db.GetDateTimeNE(datareader, 114)
			rowClientHistory("HDate3") = dsDefault.Db.GetDateTimeNE(datareader, 115)
			rowClientHistory("HDate4") = dsDefault.Db.GetDateTimeNE(datareader, 116)
			rowClientHistory("HDate5") = dsDefault.Db.GetDateTimeNE(datareader, 117)
			rowClientHistory("HDate6") = dsDefault.Db.GetDateTimeNE(datareader, 118)
			rowClientHistory("HDate7") = dsDefault.Db.GetDateTimeNE(datareader, 119)
			' HDate8 reads ordinal 120, since 8 + 112 = 120.
			rowClientHistory("HDate8") = dsDefault.Db.GetDateTimeNE(datareader, 120)
			rowClientHistory("HDate9") = dsDefault.Db.GetDateTimeNE(datareader, 121)
			rowClientHistory("HDate10") = dsDefault.Db.GetDateTimeNE(datareader, 122)
			rowClientHistory("HDate11") = dsDefault.Db.GetDateTimeNE(datareader, 123)
			rowClientHistory("HDate12") = dsDefault.Db.GetDateTimeNE(datareader, 124)
			rowClientHistory("HDate13") = dsDefault.Db.GetDateTimeNE(datareader, 125)
			' HDate14 at 126 is the last date read. With HDate15 at 0, the dates run 15 to 40 and
			' then 1 to 14 in ordinal order, which makes 26 + 14 = 40 date columns in all.
			rowClientHistory("HDate14") = dsDefault.Db.GetDateTimeNE(datareader, 126)
			' Ordinals 127 to 192 are HBool50 to HBool115, 66 boolean columns. The count check is
			' 127 + 65 = 192.
			rowClientHistory("HBool50") = dsDefault.Db.GetBooleanNE(datareader, 127)
			' Within this block the ordinal is the field number plus 77, so HBool51 reads 51 + 77
			' = 128 and HBool115 reads 192. Every line in the block uses the boolean getter.
			rowClientHistory("HBool51") = dsDefault.Db.GetBooleanNE(datareader, 128)
			rowClientHistory("HBool52") = dsDefault.Db.GetBooleanNE(datareader, 129)
			rowClientHistory("HBool53") = dsDefault.Db.GetBooleanNE(datareader, 130)
			rowClientHistory("HBool54") = dsDefault.Db.GetBooleanNE(datareader, 131)
			rowClientHistory("HBool55") = dsDefault.Db.GetBooleanNE(datareader, 132)
			rowClientHistory("HBool56") = dsDefault.Db.GetBooleanNE(datareader, 133)
			rowClientHistory("HBool57") = dsDefault.Db.GetBooleanNE(datareader, 134)
			rowClientHistory("HBool58") = dsDefault.Db.GetBooleanNE(datareader, 135)
			rowClientHistory("HBool59") = dsDefault.Db.GetBooleanNE(datareader, 136)
			rowClientHistory("HBool60") = dsDefault.Db.GetBooleanNE(datareader, 137)
			' HBool61 reads ordinal 138, since 61 + 77 = 138.
			rowClientHistory("HBool61") = dsDefault.Db.GetBooleanNE(datareader, 138)
			rowClientHistory("HBool62") = dsDefault.Db.GetBooleanNE(datareader, 139)
			rowClientHistory("HBool63") = dsDefault.Db.GetBooleanNE(datareader, 140)
			rowClientHistory("HBool64") = dsDefault.Db.GetBooleanNE(datareader, 141)
			rowClientHistory("HBool65") = dsDefault.Db.GetBooleanNE(datareader, 142)
			rowClientHistory("HBool66") = dsDefault.Db.GetBooleanNE(datareader, 143)
			rowClientHistory("HBool67") = dsDefault.Db.GetBooleanNE(datareader, 144)
			rowClientHistory("HBool68") = dsDefault.Db.GetBooleanNE(datareader, 145)
			rowClientHistory("HBool69") = dsDefault.Db.GetBooleanNE(datareader, 146)
			rowClientHistory("HBool70") = dsDefault.Db.GetBooleanNE(datareader, 147)
			' HBool71 reads ordinal 148, since 71 + 77 = 148.
			rowClientHistory("HBool71") = dsDefault.Db.GetBooleanNE(datareader, 148)
			rowClientHistory("HBool72") = dsDefault.Db.GetBooleanNE(datareader, 149)
			rowClientHistory("HBool73") = dsDefault.Db.GetBooleanNE(datareader, 150)
			rowClientHistory("HBool74") = dsDefault.Db.GetBooleanNE(datareader, 151)
			rowClientHistory("HBool75") = dsDefault.Db.GetBooleanNE(datareader, 152)
			rowClientHistory("HBool76") = dsDefault.Db.GetBooleanNE(datareader, 153)
			rowClientHistory("HBool77") = dsDefault.Db.GetBooleanNE(datareader, 154)
			rowClientHistory("HBool78") = dsDefault.Db.GetBooleanNE(datareader, 155)
			rowClientHistory("HBool79") = dsDefault.Db.GetBooleanNE(datareader, 156)
			rowClientHistory("HBool80") = dsDefault.Db.GetBooleanNE(datareader, 157)
			' HBool81 reads ordinal 158, since 81 + 77 = 158.
			rowClientHistory("HBool81") = dsDefault.Db.GetBooleanNE(datareader, 158)
			rowClientHistory("HBool82") = dsDefault.Db.GetBooleanNE(datareader, 159)
			rowClientHistory("HBool83") = dsDefault.Db.GetBooleanNE(datareader, 160)
			rowClientHistory("HBool84") = dsDefault.Db.GetBooleanNE(datareader, 161)
			rowClientHistory("HBool85") = dsDefault.Db.GetBooleanNE(datareader, 162)
			rowClientHistory("HBool86") = dsDefault.Db.GetBooleanNE(datareader, 163)
			rowClientHistory("HBool87") = dsDefault.Db.GetBooleanNE(datareader, 164)
			rowClientHistory("HBool88") = dsDefault.Db.GetBooleanNE(datareader, 165)
			rowClientHistory("HBool89") = dsDefault.Db.GetBooleanNE(datareader, 166)
			rowClientHistory("HBool90") = dsDefault.Db.GetBooleanNE(datareader, 167)
			' HBool91 reads ordinal 168, since 91 + 77 = 168.
			rowClientHistory("HBool91") = dsDefault.Db.GetBooleanNE(datareader, 168)
			rowClientHistory("HBool92") = dsDefault.Db.GetBooleanNE(datareader, 169)
			rowClientHistory("HBool93") = dsDefault.Db.GetBooleanNE(datareader, 170)
			rowClientHistory("HBool94") = dsDefault.Db.GetBooleanNE(datareader, 171)
			rowClientHistory("HBool95") = dsDefault.Db.GetBooleanNE(datareader, 172)
			rowClientHistory("HBool96") = dsDefault.Db.GetBooleanNE(datareader, 173)
			rowClientHistory("HBool97") = dsDefault.Db.GetBooleanNE(datareader, 174)
			rowClientHistory("HBool98") = dsDefault.Db.GetBooleanNE(datareader, 175)
			rowClientHistory("HBool99") = dsDefault.Db.GetBooleanNE(datareader, 176)
			' HBool100 reads ordinal 177, since 100 + 77 = 177. The field name gains a digit here,
			' but the ordinal still rises by exactly one per line.
			rowClientHistory("HBool100") = dsDefault.Db.GetBooleanNE(datareader, 177)
			rowClientHistory("HBool101") = dsDefault.Db.GetBooleanNE(datareader, 178)
			rowClientHistory("HBool102") = dsDefault.Db.GetBooleanNE(datareader, 179)
			rowClientHistory("HBool103") = dsDefault.Db.GetBooleanNE(datareader, 180)
			rowClientHistory("HBool104") = dsDefault.Db.GetBooleanNE(datareader, 181)
			rowClientHistory("HBool105") = dsDefault.Db.GetBooleanNE(datareader, 182)
			rowClientHistory("HBool106") = dsDefault.Db.GetBooleanNE(datareader, 183)
			rowClientHistory("HBool107") = dsDefault.Db.GetBooleanNE(datareader, 184)
			rowClientHistory("HBool108") = dsDefault.Db.GetBooleanNE(datareader, 185)
			' HBool109 reads ordinal 186, since 109 + 77 = 186.
			rowClientHistory("HBool109") = dsDefault.Db.GetBooleanNE(datareader, 186)
			rowClientHistory("HBool110") = dsDefault.Db.GetBooleanNE(datareader, 187)
			rowClientHistory("HBool111") = dsDefault.Db.GetBooleanNE(datareader, 188)
			rowClientHistory("HBool112") = dsDefault.Db.GetBooleanNE(datareader, 189)
			rowClientHistory("HBool113") = dsDefault.Db.GetBooleanNE(datareader, 190)
			rowClientHistory("HBool114") = dsDefault.Db.GetBooleanNE(datareader, 191)
			' HBool115 at 192 ends the high boolean run. Ordinal 193 holds HNumeric11, not
			' HNumeric1, and the getter switches back to decimal on the next line.
			rowClientHistory("HBool115") = dsDefault.Db.GetBooleanNE(datareader, 192)
			' Ordinals 193 to 226 are HNumeric11 to HNumeric44, 34 decimal columns. The count
			' check is 193 + 33 = 226.
			rowClientHistory("HNumeric11") = dsDefault.Db.GetDecimalNE(datareader, 193)
			' Within this block the ordinal is the field number plus 182, so HNumeric12 reads 12 +
			' 182 = 194 and HNumeric44 reads 226.
			rowClientHistory("HNumeric12") = dsDefault.Db.GetDecimalNE(datareader, 194)
			rowClientHistory("HNumeric13") = dsDefault.Db.GetDecimalNE(datareader, 195)
			rowClientHistory("HNumeric14") = dsDefault.Db.GetDecimalNE(datareader, 196)
			rowClientHistory("HNumeric15") = dsDefault.Db.GetDecimalNE(datareader, 197)
			rowClientHistory("HNumeric16") = dsDefault.Db.GetDecimalNE(datareader, 198)
			rowClientHistory("HNumeric17") = dsDefault.Db.GetDecimalNE(datareader, 199)
			rowClientHistory("HNumeric18") = dsDefault.Db.GetDecimalNE(datareader, 200)
			rowClientHistory("HNumeric19") = dsDefault.Db.GetDecimalNE(datareader, 201)
			rowClientHistory("HNumeric20") = dsDefault.Db.GetDecimalNE(datareader, 202)
			rowClientHistory("HNumeric21") = dsDefault.Db.GetDecimalNE(datareader, 203)
			' HNumeric22 reads ordinal 204, since 22 + 182 = 204.
			rowClientHistory("HNumeric22") = dsDefault.Db.GetDecimalNE(datareader, 204)
			rowClientHistory("HNumeric23") = dsDefault.Db.GetDecimalNE(datareader, 205)
			rowClientHistory("HNumeric24") = dsDefault.Db.GetDecimalNE(datareader, 206)
			rowClientHistory("HNumeric25") = dsDefault.Db.GetDecimalNE(datareader, 207)
			rowClientHistory("HNumeric26") = dsDefault.Db.GetDecimalNE(datareader, 208)
			rowClientHistory("HNumeric27") = dsDefault.Db.GetDecimalNE(datareader, 209)
			rowClientHistory("HNumeric28") = dsDefault.Db.GetDecimalNE(datareader, 210)
			rowClientHistory("HNumeric29") = dsDefault.Db.GetDecimalNE(datareader, 211)
			rowClientHistory("HNumeric30") = dsDefault.Db.GetDecimalNE(datareader, 212)
			rowClientHistory("HNumeric31") = dsDefault.Db.GetDecimalNE(datareader, 213)
			' HNumeric32 reads ordinal 214, since 32 + 182 = 214.
			rowClientHistory("HNumeric32") = dsDefault.Db.GetDecimalNE(datareader, 214)
			rowClientHistory("HNumeric33") = dsDefault.Db.GetDecimalNE(datareader, 215)
			rowClientHistory("HNumeric34") = dsDefault.Db.GetDecimalNE(datareader, 216)
			rowClientHistory("HNumeric35") = dsDefault.Db.GetDecimalNE(datareader, 217)
			rowClientHistory("HNumeric36") = dsDefault.Db.GetDecimalNE(datareader, 218)
			rowClientHistory("HNumeric37") = dsDefault.Db.GetDecimalNE(datareader, 219)
			rowClientHistory("HNumeric38") = dsDefault.Db.GetDecimalNE(datareader, 220)
			rowClientHistory("HNumeric39") = dsDefault.Db.GetDecimalNE(datareader, 221)
			' HNumeric40 reads ordinal 222, since 40 + 182 = 222.
			rowClientHistory("HNumeric40") = dsDefault.Db.GetDecimalNE(datareader, 222)
			rowClientHistory("HNumeric41") = dsDefault.Db.GetDecimalNE(datareader, 223)
			rowClientHistory("HNumeric42") = dsDefault.Db.GetDecimalNE(datareader, 224)
			rowClientHistory("HNumeric43") = dsDefault.Db.GetDecimalNE(datareader, 225)
			' HNumeric44 at 226 and HNumeric45 at 27 are neighbours by name but 199 ordinals
			' apart. Reordering these reads by field name would therefore no longer match the
			' SELECT list.
			rowClientHistory("HNumeric44") = dsDefault.Db.GetDecimalNE(datareader, 226)
			' ClientHistoryGUID sits at ordinal 227, between HNumeric44 (226) and HNumeric1 (228),
			' and not at the front of the list. Reading it back overwrites the key the query was
			' run with by the value stored in the table.
			rowClientHistory("ClientHistoryGUID") = dsDefault.Db.GetGuidNE(datareader, 227)
			' Ordinals 228 to 237 are HNumeric1 to HNumeric10, just after the ClientHistoryGUID at
			' 227.
			rowClientHistory("HNumeric1") = dsDefault.Db.GetDecimalNE(datareader, 228)
			' Within this block the ordinal is the field number plus 227, so HNumeric2 reads 2 +
			' 227 = 229 and HNumeric10 reads 237.
			rowClientHistory("HNumeric2") = dsDefault.Db.GetDecimalNE(datareader, 229)
			rowClientHistory("HNumeric3") = dsDefault.Db.GetDecimalNE(datareader, 230)
			rowClientHistory("HNumeric4") = dsDefault.Db.GetDecimalNE(datareader, 231)
			rowClientHistory("HNumeric5") = dsDefault.Db.GetDecimalNE(datareader, 232)
			' HNumeric6 reads ordinal 233, since 6 + 227 = 233.
			rowClientHistory("HNumeric6") = dsDefault.Db.GetDecimalNE(datareader, 233)
			rowClientHistory("HNumeric7") = dsDefault.Db.GetDecimalNE(datareader, 234)
			rowClientHistory("HNumeric8") = dsDefault.Db.GetDecimalNE(datareader, 235)
			rowClientHistory("HNumeric9") = dsDefault.Db.GetDecimalNE(datareader, 236)
			' HNumeric10 at 237 has a higher ordinal than HNumeric11 at 193. In ordinal order the
			' decimals therefore run 45 to 90, 11 to 44, then 1 to 10, which makes 46 + 34 + 10 =
			' 90 decimal columns.
			rowClientHistory("HNumeric10") = dsDefault.Db.GetDecimalNE(datareader, 237)
			' Ordinals 238 to 277 are HText1 to HText40, 40 string columns. The count check is 238
			' + 39 = 277.
			rowClientHistory("HText1") = dsDefault.Db.GetStringNE(datareader, 238)
			' Within this block the ordinal is the field number plus 237, so HText2 reads 2 + 237
			' = 239 and HText40 reads 277. The string getter returns after the decimal run.
			rowClientHistory("HText2") = dsDefault.Db.GetStringNE(datareader, 239)
			rowClientHistory("HText3") = dsDefault.Db.GetStringNE(datareader, 240)
			rowClientHistory("HText4") = dsDefault.Db.GetStringNE(datareader, 241)
			rowClientHistory("HText5") = dsDefault.Db.GetStringNE(datareader, 242)
			rowClientHistory("HText6") = dsDefault.Db.GetStringNE(datareader, 243)
			rowClientHistory("HText7") = dsDefault.Db.GetStringNE(datareader, 244)
			rowClientHistory("HText8") = dsDefault.Db.GetStringNE(datareader, 245)
			rowClientHistory("HText9") = dsDefault.Db.GetStringNE(datareader, 246)
			' HText10 reads ordinal 247, since 10 + 237 = 247.
			rowClientHistory("HText10") = dsDefault.Db.GetStringNE(datareader, 247)
			rowClientHistory("HText11") = dsDefault.Db.GetStringNE(datareader, 248)
			rowClientHistory("HText12") = dsDefault.Db.GetStringNE(datareader, 249)
			rowClientHistory("HText13") = dsDefault.Db.GetStringNE(datareader, 250)
			rowClientHistory("HText14") = dsDefault.Db.GetStringNE(datareader, 251)
			rowClientHistory("HText15") = dsDefault.Db.GetStringNE(datareader, 252)
			rowClientHistory("HText16") = dsDefault.Db.GetStringNE(datareader, 253)
			rowClientHistory("HText17") = dsDefault.Db.GetStringNE(datareader, 254)
			rowClientHistory("HText18") = dsDefault.Db.GetStringNE(datareader, 255)
			rowClientHistory("HText19") = dsDefault.Db.GetStringNE(datareader, 256)
			' HText20 reads ordinal 257, since 20 + 237 = 257.
			rowClientHistory("HText20") = dsDefault.Db.GetStringNE(datareader, 257)
			rowClientHistory("HText21") = dsDefault.Db.GetStringNE(datareader, 258)
			rowClientHistory("HText22") = dsDefault.Db.GetStringNE(datareader, 259)
			rowClientHistory("HText23") = dsDefault.Db.GetStringNE(datareader, 260)
			rowClientHistory("HText24") = dsDefault.Db.GetStringNE(datareader, 261)
			rowClientHistory("HText25") = dsDefault.Db.GetStringNE(datareader, 262)
			rowClientHistory("HText26") = dsDefault.Db.GetStringNE(datareader, 263)
			rowClientHistory("HText27") = dsDefault.Db.GetStringNE(datareader, 264)
			rowClientHistory("HText28") = dsDefault.Db.GetStringNE(datareader, 265)
			rowClientHistory("HText29") = dsDefault.Db.GetStringNE(datareader, 266)
			' HText30 reads ordinal 267, since 30 + 237 = 267.
			rowClientHistory("HText30") = dsDefault.Db.GetStringNE(datareader, 267)
			rowClientHistory("HText31") = dsDefault.Db.GetStringNE(datareader, 268)
			rowClientHistory("HText32") = dsDefault.Db.GetStringNE(datareader, 269)
			rowClientHistory("HText33") = dsDefault.Db.GetStringNE(datareader, 270)
			rowClientHistory("HText34") = dsDefault.Db.GetStringNE(datareader, 271)
			rowClientHistory("HText35") = dsDefault.Db.GetStringNE(datareader, 272)
			rowClientHistory("HText36") = dsDefault.Db.GetStringNE(datareader, 273)
			rowClientHistory("HText37") = dsDefault.Db.GetStringNE(datareader, 274)
			rowClientHistory("HText38") = dsDefault.Db.GetStringNE(datareader, 275)
			rowClientHistory("HText39") = dsDefault.Db.GetStringNE(datareader, 276)
			' HText40 at 277 closes the second text run, giving 40 + 40 = 80 text columns. The
			' next ordinal, 278, is the first of the low booleans.
			rowClientHistory("HText40") = dsDefault.Db.GetStringNE(datareader, 277)
			' Ordinals 278 to 326 are HBool1 to HBool49, 49 boolean columns. HBool49 at 326 is the
			' last column of the SELECT, so the list holds 327 columns in all.
			rowClientHistory("HBool1") = dsDefault.Db.GetBooleanNE(datareader, 278)
			' Within this block the ordinal is the field number plus 277, so HBool2 reads 2 + 277
			' = 279 and HBool49 reads 326.
			rowClientHistory("HBool2") = dsDefault.Db.GetBooleanNE(datareader, 279)
			rowClientHistory("HBool3") = dsDefault.Db.GetBooleanNE(datareader, 280)
			rowClientHistory("HBool4") = dsDefault.Db.GetBooleanNE(datareader, 281)
			rowClientHistory("HBool5") = dsDefault.Db.GetBooleanNE(datareader, 282)
			rowClientHistory("HBool6") = dsDefault.Db.GetBooleanNE(datareader, 283)
			rowClientHistory("HBool7") = dsDefault.Db.GetBooleanNE(datareader, 284)
			rowClientHistory("HBool8") = dsDefault.Db.GetBooleanNE(datareader, 285)
			rowClientHistory("HBool9") = dsDefault.Db.GetBooleanNE(datareader, 286)
			rowClientHistory("HBool10") = dsDefault.Db.GetBooleanNE(datareader, 287)
			' HBool11 reads ordinal 288, since 11 + 277 = 288.
			rowClientHistory("HBool11") = dsDefault.Db.GetBooleanNE(datareader, 288)
			rowClientHistory("HBool12") = dsDefault.Db.GetBooleanNE(datareader, 289)
			rowClientHistory("HBool13") = dsDefault.Db.GetBooleanNE(datareader, 290)
			rowClientHistory("HBool14") = dsDefault.Db.GetBooleanNE(datareader, 291)
			rowClientHistory("HBool15") = dsDefault.Db.GetBooleanNE(datareader, 292)
			rowClientHistory("HBool16") = dsDefault.Db.GetBooleanNE(datareader, 293)
			rowClientHistory("HBool17") = dsDefault.Db.GetBooleanNE(datareader, 294)
			rowClientHistory("HBool18") = dsDefault.Db.GetBooleanNE(datareader, 295)
			rowClientHistory("HBool19") = dsDefault.Db.GetBooleanNE(datareader, 296)
			rowClientHistory("HBool20") = dsDefault.Db.GetBooleanNE(datareader, 297)
			' HBool21 reads ordinal 298, since 21 + 277 = 298.
			rowClientHistory("HBool21") = dsDefault.Db.GetBooleanNE(datareader, 298)
			rowClientHistory("HBool22") = dsDefault.Db.GetBooleanNE(datareader, 299)
			rowClientHistory("HBool23") = dsDefault.Db.GetBooleanNE(datareader, 300)
			rowClientHistory("HBool24") = dsDefault.Db.GetBooleanNE(datareader, 301)
			rowClientHistory("HBool25") = dsDefault.Db.GetBooleanNE(datareader, 302)
			rowClientHistory("HBool26") = dsDefault.Db.GetBooleanNE(datareader, 303)
			rowClientHistory("HBool27") = dsDefault.Db.GetBooleanNE(datareader, 304)
			rowClientHistory("HBool28") = dsDefault.Db.GetBooleanNE(datareader, 305)
			rowClientHistory("HBool29") = dsDefault.Db.GetBooleanNE(datareader, 306)
			rowClientHistory("HBool30") = dsDefault.Db.GetBooleanNE(datareader, 307)
			' HBool31 reads ordinal 308, since 31 + 277 = 308.
			rowClientHistory("HBool31") = dsDefault.Db.GetBooleanNE(datareader, 308)
			rowClientHistory("HBool32") = dsDefault.Db.GetBooleanNE(datareader, 309)
			rowClientHistory("HBool33") = dsDefault.Db.GetBooleanNE(datareader, 310)
			rowClientHistory("HBool34") = dsDefault.Db.GetBooleanNE(datareader, 311)
			rowClientHistory("HBool35") = dsDefault.Db.GetBooleanNE(datareader, 312)
			rowClientHistory("HBool36") = dsDefault.Db.GetBooleanNE(datareader, 313)
			rowClientHistory("HBool37") = dsDefault.Db.GetBooleanNE(datareader, 314)
			rowClientHistory("HBool38") = dsDefault.Db.GetBooleanNE(datareader, 315)
			rowClientHistory("HBool39") = dsDefault.Db.GetBooleanNE(datareader, 316)
			rowClientHistory("HBool40") = dsDefault.Db.GetBooleanNE(datareader, 317)
			' HBool41 reads ordinal 318, since 41 + 277 = 318.
			rowClientHistory("HBool41") = dsDefault.Db.GetBooleanNE(datareader, 318)
			rowClientHistory("HBool42") = dsDefault.Db.GetBooleanNE(datareader, 319)
			rowClientHistory("HBool43") = dsDefault.Db.GetBooleanNE(datareader, 320)
			rowClientHistory("HBool44") = dsDefault.Db.GetBooleanNE(datareader, 321)
			rowClientHistory("HBool45") = dsDefault.Db.GetBooleanNE(datareader, 322)
			rowClientHistory("HBool46") = dsDefault.Db.GetBooleanNE(datareader, 323)
			rowClientHistory("HBool47") = dsDefault.Db.GetBooleanNE(datareader, 324)
			rowClientHistory("HBool48") = dsDefault.Db.GetBooleanNE(datareader, 325)
			' The 327 columns are 40 dates, 90 decimals, 80 texts, 115 booleans (66 + 49) and 2
			' Guids. A column appended after HBool49, just before FROM, would take ordinal 327 and
			' need one new read line, and no existing line would change.
			rowClientHistory("HBool49") = dsDefault.Db.GetBooleanNE(datareader, 326)
			' sMode21 holds Gx_mode across the Select assignment, and Gx_mode ends with the same
			' value it had on entry to this block.
			sMode21 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode21
		Else
			' When no row matches, nothing in rowClientHistory is changed or cleared. Every field
			' keeps whatever value it held before the call, so the flag and not the field values
			' tells a miss.
			RcdFound21 = 0
		End If
		' Close is reached on both the found and the not-found path, since it follows the If
		' block.
		datareader.Close
	End Sub

	#End Region	
#End Region
End Class
End Namespace 
