' Copies one fetched client-history row from a positional reader into a typed dataset row, and
' marks that a select found a record. ScanLoadClienthistory reads the current row of
' ClientHistorySelect5 through the db property, one column at a time by ordinal, and writes each
' value into rowClientHistory by column name. It sets Gx_mode to Select and, when a row is
' present, sets RcdFound21 to 1. FillByClientHistoryGUID later reads RcdFound21 to decide whether
' a record was found. The expected column order is the order of the names in m_SelectString21,
' which lists the same 327 columns qualified with TM1. The caller must open the reader and set
' rowClientHistory first, because this code neither advances nor closes the reader.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF.dsDefault


Namespace MPBF.SQL

	Partial Public Class ClientHistoryDataAdapter
		Implements System.Data.IDataAdapter, IClientHistoryDataAdapter

		''' <summary>The data store's typed readers, which ScanLoadClienthistory reads the columns with.</summary>
		Private ReadOnly Property db() As Deklarit.Data.DbmsHandler
			Get
				' The dsDefault field is read on every access, so once InitializeMembers replaces
				' the DataStore, the getters come from the new one. Before InitializeMembers has
				' run, the field is Nothing and any read through db throws NullReferenceException.
				Return dsDefault.Db
			End Get
		End Property

#Region "ClientHistorySQLMethods"

		''' <summary>
		''' Copies the current row of the ClientHistorySelect5 cursor into rowClientHistory, reading
		''' 327 columns by ordinal, 0 through 326. The cursor must already be open on a select whose
		''' column list has exactly this order and these kinds. Reads go by position and the row is
		''' written by column name, so nothing here checks that the two agree.
		''' </summary>
		Private Sub ScanLoadClienthistory()

			' Set before the row check, so the mode is Select even when the cursor has no row and
			' nothing else in this method runs.
			Gx_mode = StatementType.Select
			' Only the current row is copied, and nothing here moves the cursor. With no row, this
			' method leaves RcdFound21 and every field of rowClientHistory as they were, and
			' RcdFound21 is not reset to 0.
			If cmClientHistorySelect5.HasMoreRows Then
				' Set before any field is read. If a read or an assignment below throws,
				' RcdFound21 still says a record was found, and the fields assigned before the
				' failure remain in the row.
				RcdFound21 = 1
				' Ordinals 0 to 25 hold HDate15 to HDate40, so HDateN is at N - 15. For example,
				' HDate28 is at 28 - 15 = 13. The fields are not in name order: each group of
				' names sits in its own range of ordinals. Adding, removing or reordering a column
				' in the select shifts every later ordinal, and each later line would then read
				' its neighbour's value.
				rowClientHistory("HDate15") = db.GetDateTimeNE(ClientHistorySelect5, 0)
				' rowClientHistory must already refer to a row. If it is Nothing, the first
				' assignment throws NullReferenceException after RcdFound21 has been set to 1. The
				' name on the left is looked up in the row's table at run time, so a misspelled
				' column name throws ArgumentException instead of failing to compile.
				rowClientHistory("HDate16") = db.GetDateTimeNE(ClientHistorySelect5, 1)
				rowClientHistory("HDate17") = db.GetDateTimeNE(ClientHistorySelect5, 2)
				rowClientHistory("HDate18") = db.GetDateTimeNE(ClientHistorySelect5, 3)
				rowClientHistory("HDate19") = db.GetDateTimeNE(ClientHistorySelect5, 4)
				rowClientHistory("HDate20") = db.GetDateTimeNE(ClientHistorySelect5, 5)
				' The ordinals are literals and nothing computes them. The formula in each group
				' comment only lets a reader check a line; the code does not use it.
				rowClientHistory("HDate21") = db.GetDateTimeNE(ClientHistorySelect5, 6)
				rowClientHistory("HDate22") = db.GetDateTimeNE(ClientHistorySelect5, 7)
				rowClientHistory("HDate23") = db.GetDateTimeNE(ClientHistorySelect5, 8)
				rowClientHistory("HDate24") = db.GetDateTimeNE(ClientHistorySelect5, 9)
				rowClientHistory("HDate25") = db.GetDateTimeNE(ClientHistorySelect5, 10)
				' HDate26 is at 26 - 15 = 11. Within each group, the name number and the ordinal
				' both rise by one per line, so a line copied from its neighbour must have both
				' numbers changed.
				rowClientHistory("HDate26") = db.GetDateTimeNE(ClientHistorySelect5, 11)
				rowClientHistory("HDate27") = db.GetDateTimeNE(ClientHistorySelect5, 12)
				rowClientHistory("HDate28") = db.GetDateTimeNE(ClientHistorySelect5, 13)
				rowClientHistory("HDate29") = db.GetDateTimeNE(ClientHistorySelect5, 14)
				rowClientHistory("HDate30") = db.GetDateTimeNE(ClientHistorySelect5, 15)
				' HDate31 is at 31 - 15 = 16.
				rowClientHistory("HDate31") = db.GetDateTimeNE(ClientHistorySelect5, 16)
				rowClientHistory("HDate32") = db.GetDateTimeNE(ClientHistorySelect5, 17)
				rowClientHistory("HDate33") = db.GetDateTimeNE(ClientHistorySelect5, 18)
				rowClientHistory("HDate34") = db.GetDateTimeNE(ClientHistorySelect5, 19)
				rowClientHistory("HDate35") = db.GetDateTimeNE(ClientHistorySelect5, 20)
				' HDate36 is at 36 - 15 = 21. Every assignment replaces whatever the row already
				' held for that column, including a key that a caller set on rowClientHistory
				' before the load.
				rowClientHistory("HDate36") = db.GetDateTimeNE(ClientHistorySelect5, 21)
				rowClientHistory("HDate37") = db.GetDateTimeNE(ClientHistorySelect5, 22)
				rowClientHistory("HDate38") = db.GetDateTimeNE(ClientHistorySelect5, 23)
				rowClientHistory("HDate39") = db.GetDateTimeNE(ClientHistorySelect5, 24)
				' The group holds 40 - 15 + 1 = 26 fields over ordinals 0 to 25, which leaves
				' ordinal 26 for ClientGUID.
				rowClientHistory("HDate40") = db.GetDateTimeNE(ClientHistorySelect5, 25)
				' The client identifier sits between the two date and number groups at ordinal 26.
				' It is read with the guid getter, unlike the numbered fields around it.
				rowClientHistory("ClientGUID") = db.GetGuidNE(ClientHistorySelect5, 26)
				' Ordinals 27 to 72 hold HNumeric45 to HNumeric90, so HNumericN is at N - 18. For
				' example, HNumeric60 is at 60 - 18 = 42.
				rowClientHistory("HNumeric45") = db.GetDecimalNE(ClientHistorySelect5, 27)
				' HNumeric46 is at 46 - 18 = 28. The offset 18 is 45 - 27: the first name in the
				' group is HNumeric45, and ClientGUID has already taken ordinal 26.
				rowClientHistory("HNumeric46") = db.GetDecimalNE(ClientHistorySelect5, 28)
				rowClientHistory("HNumeric47") = db.GetDecimalNE(ClientHistorySelect5, 29)
				rowClientHistory("HNumeric48") = db.GetDecimalNE(ClientHistorySelect5, 30)
				rowClientHistory("HNumeric49") = db.GetDecimalNE(ClientHistorySelect5, 31)
				rowClientHistory("HNumeric50") = db.GetDecimalNE(ClientHistorySelect5, 32)
				rowClientHistory("HNumeric51") = db.GetDecimalNE(ClientHistorySelect5, 33)
				rowClientHistory("HNumeric52") = db.GetDecimalNE(ClientHistorySelect5, 34)
				rowClientHistory("HNumeric53") = db.GetDecimalNE(ClientHistorySelect5, 35)
				rowClientHistory("HNumeric54") = db.GetDecimalNE(ClientHistorySelect5, 36)
				' HNumeric55 is at 55 - 18 = 37.
				rowClientHistory("HNumeric55") = db.GetDecimalNE(ClientHistorySelect5, 37)
				rowClientHistory("HNumeric56") = db.GetDecimalNE(ClientHistorySelect5, 38)
				rowClientHistory("HNumeric57") = db.GetDecimalNE(ClientHistorySelect5, 39)
				rowClientHistory("HNumeric58") = db.GetDecimalNE(ClientHistorySelect5, 40)
				rowClientHistory("HNumeric59") = db.GetDecimalNE(ClientHistorySelect5, 41)
				rowClientHistory("HNumeric60") = db.GetDecimalNE(ClientHistorySelect5, 42)
				rowClientHistory("HNumeric61") = db.GetDecimalNE(ClientHistorySelect5, 43)
				rowClientHistory("HNumeric62") = db.GetDecimalNE(ClientHistorySelect5, 44)
				rowClientHistory("HNumeric63") = db.GetDecimalNE(ClientHistorySelect5, 45)
				rowClientHistory("HNumeric64") = db.GetDecimalNE(ClientHistorySelect5, 46)
				rowClientHistory("HNumeric65") = db.GetDecimalNE(ClientHistorySelect5, 47)
				rowClientHistory("HNumeric66") = db.GetDecimalNE(ClientHistorySelect5, 48)
				rowClientHistory("HNumeric67") = db.GetDecimalNE(ClientHistorySelect5, 49)
				rowClientHistory("HNumeric68") = db.GetDecimalNE(ClientHistorySelect5, 50)
				rowClientHistory("HNumeric69") = db.GetDecimalNE(ClientHistorySelect5, 51)
				rowClientHistory("HNumeric70") = db.GetDecimalNE(ClientHistorySelect5, 52)
				rowClientHistory("HNumeric71") = db.GetDecimalNE(ClientHistorySelect5, 53)
				rowClientHistory("HNumeric72") = db.GetDecimalNE(ClientHistorySelect5, 54)
				rowClientHistory("HNumeric73") = db.GetDecimalNE(ClientHistorySelect5, 55)
				rowClientHistory("HNumeric74") = db.GetDecimalNE(ClientHistorySelect5, 56)
				' HNumeric75 is at 75 - 18 = 57. The getter kind has to match the column type at
				' each ordinal, so moving a line into another group means changing both its getter
				' and its ordinal.
				rowClientHistory("HNumeric75") = db.GetDecimalNE(ClientHistorySelect5, 57)
				rowClientHistory("HNumeric76") = db.GetDecimalNE(ClientHistorySelect5, 58)
				rowClientHistory("HNumeric77") = db.GetDecimalNE(ClientHistorySelect5, 59)
				rowClientHistory("HNumeric78") = db.GetDecimalNE(ClientHistorySelect5, 60)
				rowClientHistory("HNumeric79") = db.GetDecimalNE(ClientHistorySelect5, 61)
				rowClientHistory("HNumeric80") = db.GetDecimalNE(ClientHistorySelect5, 62)
				rowClientHistory("HNumeric81") = db.GetDecimalNE(ClientHistorySelect5, 63)
				rowClientHistory("HNumeric82") = db.GetDecimalNE(ClientHistorySelect5, 64)
				rowClientHistory("HNumeric83") = db.GetDecimalNE(ClientHistorySelect5, 65)
				rowClientHistory("HNumeric84") = db.GetDecimalNE(ClientHistorySelect5, 66)
				rowClientHistory("HNumeric85") = db.GetDecimalNE(ClientHistorySelect5, 67)
				rowClientHistory("HNumeric86") = db.GetDecimalNE(ClientHistorySelect5, 68)
				rowClientHistory("HNumeric87") = db.GetDecimalNE(ClientHistorySelect5, 69)
				rowClientHistory("HNumeric88") = db.GetDecimalNE(ClientHistorySelect5, 70)
				rowClientHistory("HNumeric89") = db.GetDecimalNE(ClientHistorySelect5, 71)
				' This group ends here with 90 - 45 + 1 = 46 fields over ordinals 27 to 72, so the
				' text group starts at 73.
				rowClientHistory("HNumeric90") = db.GetDecimalNE(ClientHistorySelect5, 72)
				' Ordinals 73 to 112 hold HText41 to HText80, so HTextN is at N + 32. For example,
				' HText50 is at 50 + 32 = 82.
				rowClientHistory("HText41") = db.GetStringNE(ClientHistorySelect5, 73)
				' HText42 is at 42 + 32 = 74. The offset 32 is 73 - 41, which follows from where
				' the group begins.
				rowClientHistory("HText42") = db.GetStringNE(ClientHistorySelect5, 74)
				rowClientHistory("HText43") = db.GetStringNE(ClientHistorySelect5, 75)
				rowClientHistory("HText44") = db.GetStringNE(ClientHistorySelect5, 76)
				rowClientHistory("HText45") = db.GetStringNE(ClientHistorySelect5, 77)
				rowClientHistory("HText46") = db.GetStringNE(ClientHistorySelect5, 78)
				rowClientHistory("HText47") = db.GetStringNE(ClientHistorySelect5, 79)
				rowClientHistory("HText48") = db.GetStringNE(ClientHistorySelect5, 80)
				rowClientHistory("HText49") = db.GetStringNE(ClientHistorySelect5, 81)
				rowClientHistory("HText50") = db.GetStringNE(ClientHistorySelect5, 82)
				rowClientHistory("HText51") = db.GetStringNE(ClientHistorySelect5, 83)
				rowClientHistory("HText52") = db.GetStringNE(ClientHistorySelect5, 84)
				' HText53 is at 53 + 32 = 85.
				rowClientHistory("HText53") = db.GetStringNE(ClientHistorySelect5, 85)
				rowClientHistory("HText54") = db.GetStringNE(ClientHistorySelect5, 86)
				rowClientHistory("HText55") = db.GetStringNE(ClientHistorySelect5, 87)
				rowClientHistory("HText56") = db.GetStringNE(ClientHistorySelect5, 88)
				rowClientHistory("HText57") = db.GetStringNE(ClientHistorySelect5, 89)
				rowClientHistory("HText58") = db.GetStringNE(ClientHistorySelect5, 90)
				rowClientHistory("HText59") = db.GetStringNE(ClientHistorySelect5, 91)
				rowClientHistory("HText60") = db.GetStringNE(ClientHistorySelect5, 92)
				rowClientHistory("HText61") = db.GetStringNE(ClientHistorySelect5, 93)
				rowClientHistory("HText62") = db.GetStringNE(ClientHistorySelect5, 94)
				' HText63 is at 63 + 32 = 95.
				rowClientHistory("HText63") = db.GetStringNE(ClientHistorySelect5, 95)
				rowClientHistory("HText64") = db.GetStringNE(ClientHistorySelect5, 96)
				rowClientHistory("HText65") = db.GetStringNE(ClientHistorySelect5, 97)
				rowClientHistory("HText66") = db.GetStringNE(ClientHistorySelect5, 98)
				rowClientHistory("HText67") = db.GetStringNE(ClientHistorySelect5, 99)
				rowClientHistory("HText68") = db.GetStringNE(ClientHistorySelect5, 100)
				rowClientHistory("HText69") = db.GetStringNE(ClientHistorySelect5, 101)
				rowClientHistory("HText70") = db.GetStringNE(ClientHistorySelect5, 102)
				rowClientHistory("HText71") = db.GetStringNE(ClientHistorySelect5, 103)
				rowClientHistory("HText72") = db.GetStringNE(ClientHistorySelect5, 104)
				' HText73 is at 73 + 32 = 105.
				rowClientHistory("HText73") = db.GetStringNE(ClientHistorySelect5, 105)
				rowClientHistory("HText74") = db.GetStringNE(ClientHistorySelect5, 106)
				rowClientHistory("HText75") = db.GetStringNE(ClientHistorySelect5, 107)
				rowClientHistory("HText76") = db.GetStringNE(ClientHistorySelect5, 108)
				rowClientHistory("HText77") = db.GetStringNE(ClientHistorySelect5, 109)
				rowClientHistory("HText78") = db.GetStringNE(ClientHistorySelect5, 110)
				rowClientHistory("HText79") = db.GetStringNE(ClientHistorySelect5, 111)
				' HText80 is at 80 + 32 = 112, the last of 40 text fields over ordinals 73 to 112.
				rowClientHistory("HText80") = db.GetStringNE(ClientHistorySelect5, 112)
				' The first fourteen dates come after the higher-numbered text fields. Ordinals
				' 113 to 126 hold HDate1 to HDate14, so HDateN is at N + 112. For example, HDate5
				' is at 5 + 112 = 117.
				rowClientHistory("HDate1") = db.GetDateTimeNE(ClientHistorySelect5, 113)
				' HDate2 is at 2 + 112 = 114.
				rowClientHistory("HDate2") = db.GetDateTimeNE(ClientHistorySelect5, 114)
				rowClientHistory("HDate3") = db.GetDateTimeNE(ClientHistorySelect5, 115)
				rowClientHistory("HDate4") = db.GetDateTimeNE(ClientHistorySelect5, 116)
				rowClientHistory("HDate5") = db.GetDateTimeNE(ClientHistorySelect5, 117)
				rowClientHistory("HDate6") = db.GetDateTimeNE(ClientHistorySelect5, 118)
				rowClientHistory("HDate7") = db.GetDateTimeNE(ClientHistorySelect5, 119)
				' HDate8 is at 8 + 112 = 120.
				rowClientHistory("HDate8") = db.GetDateTimeNE(ClientHistorySelect5, 120)
				rowClientHistory("HDate9") = db.GetDateTimeNE(ClientHistorySelect5, 121)
				rowClientHistory("HDate10") = db.GetDateTimeNE(ClientHistorySelect5, 122)
				rowClientHistory("HDate11") = db.GetDateTimeNE(ClientHistorySelect5, 123)
				rowClientHistory("HDate12") = db.GetDateTimeNE(ClientHistorySelect5, 124)
				rowClientHistory("HDate13") = db.GetDateTimeNE(ClientHistorySelect5, 125)
				' HDate14 is at 14 + 112 = 126, which closes the dates. Together with ordinals 0
				' to 25, this reads each of HDate1 to HDate40 once: 14 + 26 = 40.
				rowClientHistory("HDate14") = db.GetDateTimeNE(ClientHistorySelect5, 126)
				' Ordinals 127 to 192 hold HBool50 to HBool115, so HBoolN is at N + 77. For
				' example, HBool100 is at 100 + 77 = 177.
				rowClientHistory("HBool50") = db.GetBooleanNE(ClientHistorySelect5, 127)
				' In m_SelectString21, TM1.[HBool50] is the 128th name, which is ordinal 127 when
				' counting from zero. Counting names in that string this way is how to check any
				' ordinal here.
				rowClientHistory("HBool51") = db.GetBooleanNE(ClientHistorySelect5, 128)
				rowClientHistory("HBool52") = db.GetBooleanNE(ClientHistorySelect5, 129)
				rowClientHistory("HBool53") = db.GetBooleanNE(ClientHistorySelect5, 130)
				rowClientHistory("HBool54") = db.GetBooleanNE(ClientHistorySelect5, 131)
				rowClientHistory("HBool55") = db.GetBooleanNE(ClientHistorySelect5, 132)
				rowClientHistory("HBool56") = db.GetBooleanNE(ClientHistorySelect5, 133)
				rowClientHistory("HBool57") = db.GetBooleanNE(ClientHistorySelect5, 134)
				rowClientHistory("HBool58") = db.GetBooleanNE(ClientHistorySelect5, 135)
				rowClientHistory("HBool59") = db.GetBooleanNE(ClientHistorySelect5, 136)
				rowClientHistory("HBool60") = db.GetBooleanNE(ClientHistorySelect5, 137)
				rowClientHistory("HBool61") = db.GetBooleanNE(ClientHistorySelect5, 138)
				rowClientHistory("HBool62") = db.GetBooleanNE(ClientHistorySelect5, 139)
				' HBool63 is at 63 + 77 = 140.
				rowClientHistory("HBool63") = db.GetBooleanNE(ClientHistorySelect5, 140)
				rowClientHistory("HBool64") = db.GetBooleanNE(ClientHistorySelect5, 141)
				rowClientHistory("HBool65") = db.GetBooleanNE(ClientHistorySelect5, 142)
				rowClientHistory("HBool66") = db.GetBooleanNE(ClientHistorySelect5, 143)
				rowClientHistory("HBool67") = db.GetBooleanNE(ClientHistorySelect5, 144)
				rowClientHistory("HBool68") = db.GetBooleanNE(ClientHistorySelect5, 145)
				rowClientHistory("HBool69") = db.GetBooleanNE(ClientHistorySelect5, 146)
				rowClientHistory("HBool70") = db.GetBooleanNE(ClientHistorySelect5, 147)
				rowClientHistory("HBool71") = db.GetBooleanNE(ClientHistorySelect5, 148)
				rowClientHistory("HBool72") = db.GetBooleanNE(ClientHistorySelect5, 149)
				' HBool73 is at 73 + 77 = 150.
				rowClientHistory("HBool73") = db.GetBooleanNE(ClientHistorySelect5, 150)
				rowClientHistory("HBool74") = db.GetBooleanNE(ClientHistorySelect5, 151)
				rowClientHistory("HBool75") = db.GetBooleanNE(ClientHistorySelect5, 152)
				rowClientHistory("HBool76") = db.GetBooleanNE(ClientHistorySelect5, 153)
				rowClientHistory("HBool77") = db.GetBooleanNE(ClientHistorySelect5, 154)
				rowClientHistory("HBool78") = db.GetBooleanNE(ClientHistorySelect5, 155)
				rowClientHistory("HBool79") = db.GetBooleanNE(ClientHistorySelect5, 156)
				rowClientHistory("HBool80") = db.GetBooleanNE(ClientHistorySelect5, 157)
				rowClientHistory("HBool81") = db.GetBooleanNE(ClientHistorySelect5, 158)
				rowClientHistory("HBool82") = db.GetBooleanNE(ClientHistorySelect5, 159)
				rowClientHistory("HBool83") = db.GetBooleanNE(ClientHistorySelect5, 160)
				rowClientHistory("HBool84") = db.GetBooleanNE(ClientHistorySelect5, 161)
				rowClientHistory("HBool85") = db.GetBooleanNE(ClientHistorySelect5, 162)
				rowClientHistory("HBool86") = db.GetBooleanNE(ClientHistorySelect5, 163)
				rowClientHistory("HBool87") = db.GetBooleanNE(ClientHistorySelect5, 164)
				rowClientHistory("HBool88") = db.GetBooleanNE(ClientHistorySelect5, 165)
				rowClientHistory("HBool89") = db.GetBooleanNE(ClientHistorySelect5, 166)
				rowClientHistory("HBool90") = db.GetBooleanNE(ClientHistorySelect5, 167)
				rowClientHistory("HBool91") = db.GetBooleanNE(ClientHistorySelect5, 168)
				rowClientHistory("HBool92") = db.GetBooleanNE(ClientHistorySelect5, 169)
				' HBool93 is at 93 + 77 = 170.
				rowClientHistory("HBool93") = db.GetBooleanNE(ClientHistorySelect5, 170)
				rowClientHistory("HBool94") = db.GetBooleanNE(ClientHistorySelect5, 171)
				rowClientHistory("HBool95") = db.GetBooleanNE(ClientHistorySelect5, 172)
				rowClientHistory("HBool96") = db.GetBooleanNE(ClientHistorySelect5, 173)
				rowClientHistory("HBool97") = db.GetBooleanNE(ClientHistorySelect5, 174)
				rowClientHistory("HBool98") = db.GetBooleanNE(ClientHistorySelect5, 175)
				rowClientHistory("HBool99") = db.GetBooleanNE(ClientHistorySelect5, 176)
				rowClientHistory("HBool100") = db.GetBooleanNE(ClientHistorySelect5, 177)
				rowClientHistory("HBool101") = db.GetBooleanNE(ClientHistorySelect5, 178)
				rowClientHistory("HBool102") = db.GetBooleanNE(ClientHistorySelect5, 179)
				rowClientHistory("HBool103") = db.GetBooleanNE(ClientHistorySelect5, 180)
				rowClientHistory("HBool104") = db.GetBooleanNE(ClientHistorySelect5, 181)
				rowClientHistory("HBool105") = db.GetBooleanNE(ClientHistorySelect5, 182)
				rowClientHistory("HBool106") = db.GetBooleanNE(ClientHistorySelect5, 183)
				rowClientHistory("HBool107") = db.GetBooleanNE(ClientHistorySelect5, 184)
				' HBool108 is at 108 + 77 = 185.
				rowClientHistory("HBool108") = db.GetBooleanNE(ClientHistorySelect5, 185)
				rowClientHistory("HBool109") = db.GetBooleanNE(ClientHistorySelect5, 186)
				rowClientHistory("HBool110") = db.GetBooleanNE(ClientHistorySelect5, 187)
				rowClientHistory("HBool111") = db.GetBooleanNE(ClientHistorySelect5, 188)
				rowClientHistory("HBool112") = db.GetBooleanNE(ClientHistorySelect5, 189)
				rowClientHistory("HBool113") = db.GetBooleanNE(ClientHistorySelect5, 190)
				rowClientHistory("HBool114") = db.GetBooleanNE(ClientHistorySelect5, 191)
				' HBool115 is at 115 + 77 = 192. This group holds 115 - 50 + 1 = 66 fields.
				rowClientHistory("HBool115") = db.GetBooleanNE(ClientHistorySelect5, 192)
				' Ordinals 193 to 226 hold HNumeric11 to HNumeric44, so HNumericN is at N + 182.
				' For example, HNumeric20 is at 20 + 182 = 202. Together with the 27 to 72 range
				' and the 228 to 237 range, this covers HNumeric1 to HNumeric90 with no gaps or
				' repeats.
				rowClientHistory("HNumeric11") = db.GetDecimalNE(ClientHistorySelect5, 193)
				' HNumeric12 is at 12 + 182 = 194. The offset 182 is 193 - 11, where the group
				' begins.
				rowClientHistory("HNumeric12") = db.GetDecimalNE(ClientHistorySelect5, 194)
				rowClientHistory("HNumeric13") = db.GetDecimalNE(ClientHistorySelect5, 195)
				rowClientHistory("HNumeric14") = db.GetDecimalNE(ClientHistorySelect5, 196)
				rowClientHistory("HNumeric15") = db.GetDecimalNE(ClientHistorySelect5, 197)
				rowClientHistory("HNumeric16") = db.GetDecimalNE(ClientHistorySelect5, 198)
				rowClientHistory("HNumeric17") = db.GetDecimalNE(ClientHistorySelect5, 199)
				rowClientHistory("HNumeric18") = db.GetDecimalNE(ClientHistorySelect5, 200)
				rowClientHistory("HNumeric19") = db.GetDecimalNE(ClientHistorySelect5, 201)
				rowClientHistory("HNumeric20") = db.GetDecimalNE(ClientHistorySelect5, 202)
				rowClientHistory("HNumeric21") = db.GetDecimalNE(ClientHistorySelect5, 203)
				rowClientHistory("HNumeric22") = db.GetDecimalNE(ClientHistorySelect5, 204)
				rowClientHistory("HNumeric23") = db.GetDecimalNE(ClientHistorySelect5, 205)
				' HNumeric24 is at 24 + 182 = 206.
				rowClientHistory("HNumeric24") = db.GetDecimalNE(ClientHistorySelect5, 206)
				rowClientHistory("HNumeric25") = db.GetDecimalNE(ClientHistorySelect5, 207)
				rowClientHistory("HNumeric26") = db.GetDecimalNE(ClientHistorySelect5, 208)
				rowClientHistory("HNumeric27") = db.GetDecimalNE(ClientHistorySelect5, 209)
				rowClientHistory("HNumeric28") = db.GetDecimalNE(ClientHistorySelect5, 210)
				rowClientHistory("HNumeric29") = db.GetDecimalNE(ClientHistorySelect5, 211)
				rowClientHistory("HNumeric30") = db.GetDecimalNE(ClientHistorySelect5, 212)
				rowClientHistory("HNumeric31") = db.GetDecimalNE(ClientHistorySelect5, 213)
				rowClientHistory("HNumeric32") = db.GetDecimalNE(ClientHistorySelect5, 214)
				rowClientHistory("HNumeric33") = db.GetDecimalNE(ClientHistorySelect5, 215)
				rowClientHistory("HNumeric34") = db.GetDecimalNE(ClientHistorySelect5, 216)
				rowClientHistory("HNumeric35") = db.GetDecimalNE(ClientHistorySelect5, 217)
				rowClientHistory("HNumeric36") = db.GetDecimalNE(ClientHistorySelect5, 218)
				rowClientHistory("HNumeric37") = db.GetDecimalNE(ClientHistorySelect5, 219)
				rowClientHistory("HNumeric38") = db.GetDecimalNE(ClientHistorySelect5, 220)
				' HNumeric39 is at 39 + 182 = 221.
				rowClientHistory("HNumeric39") = db.GetDecimalNE(ClientHistorySelect5, 221)
				rowClientHistory("HNumeric40") = db.GetDecimalNE(ClientHistorySelect5, 222)
				rowClientHistory("HNumeric41") = db.GetDecimalNE(ClientHistorySelect5, 223)
				rowClientHistory("HNumeric42") = db.GetDecimalNE(ClientHistorySelect5, 224)
				rowClientHistory("HNumeric43") = db.GetDecimalNE(ClientHistorySelect5, 225)
				' This group ends with 34 fields over ordinals 193 to 226, which leaves 227 for
				' ClientHistoryGUID.
				rowClientHistory("HNumeric44") = db.GetDecimalNE(ClientHistorySelect5, 226)
				' The history record's own identifier is at ordinal 227, between two numeric
				' groups. It is read with the guid getter, like ClientGUID at ordinal 26.
				rowClientHistory("ClientHistoryGUID") = db.GetGuidNE(ClientHistorySelect5, 227)
				' Ordinals 228 to 237 hold HNumeric1 to HNumeric10, so HNumericN is at N + 227.
				' For example, HNumeric7 is at 7 + 227 = 234.
				rowClientHistory("HNumeric1") = db.GetDecimalNE(ClientHistorySelect5, 228)
				' HNumeric2 is at 2 + 227 = 229. The ClientHistoryGUID read just above overwrites
				' any key stored in rowClientHistory before this method ran, just as the
				' ClientGUID read does for that column.
				rowClientHistory("HNumeric2") = db.GetDecimalNE(ClientHistorySelect5, 229)
				rowClientHistory("HNumeric3") = db.GetDecimalNE(ClientHistorySelect5, 230)
				rowClientHistory("HNumeric4") = db.GetDecimalNE(ClientHistorySelect5, 231)
				rowClientHistory("HNumeric5") = db.GetDecimalNE(ClientHistorySelect5, 232)
				rowClientHistory("HNumeric6") = db.GetDecimalNE(ClientHistorySelect5, 233)
				rowClientHistory("HNumeric7") = db.GetDecimalNE(ClientHistorySelect5, 234)
				rowClientHistory("HNumeric8") = db.GetDecimalNE(ClientHistorySelect5, 235)
				rowClientHistory("HNumeric9") = db.GetDecimalNE(ClientHistorySelect5, 236)
				' HNumeric10 is at 10 + 227 = 237, the last of these ten, so the next group starts
				' at 238.
				rowClientHistory("HNumeric10") = db.GetDecimalNE(ClientHistorySelect5, 237)
				' Ordinals 238 to 277 hold HText1 to HText40, so HTextN is at N + 237. For
				' example, HText12 is at 12 + 237 = 249. With the 73 to 112 range, this covers
				' HText1 to HText80 once each.
				rowClientHistory("HText1") = db.GetStringNE(ClientHistorySelect5, 238)
				' HText2 is at 2 + 237 = 239. The offset is ten more than the HNumeric1 group's
				' 227, because those ten numbers come just before.
				rowClientHistory("HText2") = db.GetStringNE(ClientHistorySelect5, 239)
				rowClientHistory("HText3") = db.GetStringNE(ClientHistorySelect5, 240)
				rowClientHistory("HText4") = db.GetStringNE(ClientHistorySelect5, 241)
				rowClientHistory("HText5") = db.GetStringNE(ClientHistorySelect5, 242)
				rowClientHistory("HText6") = db.GetStringNE(ClientHistorySelect5, 243)
				rowClientHistory("HText7") = db.GetStringNE(ClientHistorySelect5, 244)
				rowClientHistory("HText8") = db.GetStringNE(ClientHistorySelect5, 245)
				rowClientHistory("HText9") = db.GetStringNE(ClientHistorySelect5, 246)
				rowClientHistory("HText10") = db.GetStringNE(ClientHistorySelect5, 247)
				rowClientHistory("HText11") = db.GetStringNE(ClientHistorySelect5, 248)
				rowClientHistory("HText12") = db.GetStringNE(ClientHistorySelect5, 249)
				rowClientHistory("HText13") = db.GetStringNE(ClientHistorySelect5, 250)
				rowClientHistory("HText14") = db.GetStringNE(ClientHistorySelect5, 251)
				rowClientHistory("HText15") = db.GetStringNE(ClientHistorySelect5, 252)
				rowClientHistory("HText16") = db.GetStringNE(ClientHistorySelect5, 253)
				' HText17 is at 17 + 237 = 254.
				rowClientHistory("HText17") = db.GetStringNE(ClientHistorySelect5, 254)
				rowClientHistory("HText18") = db.GetStringNE(ClientHistorySelect5, 255)
				rowClientHistory("HText19") = db.GetStringNE(ClientHistorySelect5, 256)
				rowClientHistory("HText20") = db.GetStringNE(ClientHistorySelect5, 257)
				rowClientHistory("HText21") = db.GetStringNE(ClientHistorySelect5, 258)
				rowClientHistory("HText22") = db.GetStringNE(ClientHistorySelect5, 259)
				rowClientHistory("HText23") = db.GetStringNE(ClientHistorySelect5, 260)
				rowClientHistory("HText24") = db.GetStringNE(ClientHistorySelect5, 261)
				rowClientHistory("HText25") = db.GetStringNE(ClientHistorySelect5, 262)
				rowClientHistory("HText26") = db.GetStringNE(ClientHistorySelect5, 263)
				rowClientHistory("HText27") = db.GetStringNE(ClientHistorySelect5, 264)
				rowClientHistory("HText28") = db.GetStringNE(ClientHistorySelect5, 265)
				rowClientHistory("HText29") = db.GetStringNE(ClientHistorySelect5, 266)
				rowClientHistory("HText30") = db.GetStringNE(ClientHistorySelect5, 267)
				rowClientHistory("HText31") = db.GetStringNE(ClientHistorySelect5, 268)
				' HText32 is at 32 + 237 = 269.
				rowClientHistory("HText32") = db.GetStringNE(ClientHistorySelect5, 269)
				rowClientHistory("HText33") = db.GetStringNE(ClientHistorySelect5, 270)
				rowClientHistory("HText34") = db.GetStringNE(ClientHistorySelect5, 271)
				rowClientHistory("HText35") = db.GetStringNE(ClientHistorySelect5, 272)
				rowClientHistory("HText36") = db.GetStringNE(ClientHistorySelect5, 273)
				rowClientHistory("HText37") = db.GetStringNE(ClientHistorySelect5, 274)
				rowClientHistory("HText38") = db.GetStringNE(ClientHistorySelect5, 275)
				rowClientHistory("HText39") = db.GetStringNE(ClientHistorySelect5, 276)
				' HText40 is at 40 + 237 = 277, the last text field in this range.
				rowClientHistory("HText40") = db.GetStringNE(ClientHistorySelect5, 277)
				' Ordinals 278 to 326 hold HBool1 to HBool49, so HBoolN is at N + 277. For
				' example, HBool30 is at 30 + 277 = 307. With the 127 to 192 range, this covers
				' HBool1 to HBool115 once each. The totals are 40 dates, 90 numbers, 80 texts, 115
				' yes/no fields and 2 guids, which makes 327 columns. A field added to the table
				' needs its column appended to the select and a line here with the next ordinal,
				' 327. Inserting it in the middle would shift every later ordinal.
				rowClientHistory("HBool1") = db.GetBooleanNE(ClientHistorySelect5, 278)
				' HBool2 is at 2 + 277 = 279. The offset 277 is 278 - 1.
				rowClientHistory("HBool2") = db.GetBooleanNE(ClientHistorySelect5, 279)
				rowClientHistory("HBool3") = db.GetBooleanNE(ClientHistorySelect5, 280)
				rowClientHistory("HBool4") = db.GetBooleanNE(ClientHistorySelect5, 281)
				rowClientHistory("HBool5") = db.GetBooleanNE(ClientHistorySelect5, 282)
				rowClientHistory("HBool6") = db.GetBooleanNE(ClientHistorySelect5, 283)
				rowClientHistory("HBool7") = db.GetBooleanNE(ClientHistorySelect5, 284)
				rowClientHistory("HBool8") = db.GetBooleanNE(ClientHistorySelect5, 285)
				rowClientHistory("HBool9") = db.GetBooleanNE(ClientHistorySelect5, 286)
				rowClientHistory("HBool10") = db.GetBooleanNE(ClientHistorySelect5, 287)
				rowClientHistory("HBool11") = db.GetBooleanNE(ClientHistorySelect5, 288)
				rowClientHistory("HBool12") = db.GetBooleanNE(ClientHistorySelect5, 289)
				rowClientHistory("HBool13") = db.GetBooleanNE(ClientHistorySelect5, 290)
				rowClientHistory("HBool14") = db.GetBooleanNE(ClientHistorySelect5, 291)
				rowClientHistory("HBool15") = db.GetBooleanNE(ClientHistorySelect5, 292)
				' HBool16 is at 16 + 277 = 293.
				rowClientHistory("HBool16") = db.GetBooleanNE(ClientHistorySelect5, 293)
				rowClientHistory("HBool17") = db.GetBooleanNE(ClientHistorySelect5, 294)
				rowClientHistory("HBool18") = db.GetBooleanNE(ClientHistorySelect5, 295)
				rowClientHistory("HBool19") = db.GetBooleanNE(ClientHistorySelect5, 296)
				rowClientHistory("HBool20") = db.GetBooleanNE(ClientHistorySelect5, 297)
				rowClientHistory("HBool21") = db.GetBooleanNE(ClientHistorySelect5, 298)
				rowClientHistory("HBool22") = db.GetBooleanNE(ClientHistorySelect5, 299)
				rowClientHistory("HBool23") = db.GetBooleanNE(ClientHistorySelect5, 300)
				rowClientHistory("HBool24") = db.GetBooleanNE(ClientHistorySelect5, 301)
				rowClientHistory("HBool25") = db.GetBooleanNE(ClientHistorySelect5, 302)
				rowClientHistory("HBool26") = db.GetBooleanNE(ClientHistorySelect5, 303)
				rowClientHistory("HBool27") = db.GetBooleanNE(ClientHistorySelect5, 304)
				rowClientHistory("HBool28") = db.GetBooleanNE(ClientHistorySelect5, 305)
				rowClientHistory("HBool29") = db.GetBooleanNE(ClientHistorySelect5, 306)
				rowClientHistory("HBool30") = db.GetBooleanNE(ClientHistorySelect5, 307)
				' HBool31 is at 31 + 277 = 308.
				rowClientHistory("HBool31") = db.GetBooleanNE(ClientHistorySelect5, 308)
				rowClientHistory("HBool32") = db.GetBooleanNE(ClientHistorySelect5, 309)
				rowClientHistory("HBool33") = db.GetBooleanNE(ClientHistorySelect5, 310)
				rowClientHistory("HBool34") = db.GetBooleanNE(ClientHistorySelect5, 311)
				rowClientHistory("HBool35") = db.GetBooleanNE(ClientHistorySelect5, 312)
				rowClientHistory("HBool36") = db.GetBooleanNE(ClientHistorySelect5, 313)
				rowClientHistory("HBool37") = db.GetBooleanNE(ClientHistorySelect5, 314)
				rowClientHistory("HBool38") = db.GetBooleanNE(ClientHistorySelect5, 315)
				rowClientHistory("HBool39") = db.GetBooleanNE(ClientHistorySelect5, 316)
				rowClientHistory("HBool40") = db.GetBooleanNE(ClientHistorySelect5, 317)
				' HBool41 is at 41 + 277 = 318.
				rowClientHistory("HBool41") = db.GetBooleanNE(ClientHistorySelect5, 318)
				rowClientHistory("HBool42") = db.GetBooleanNE(ClientHistorySelect5, 319)
				rowClientHistory("HBool43") = db.GetBooleanNE(ClientHistorySelect5, 320)
				rowClientHistory("HBool44") = db.GetBooleanNE(ClientHistorySelect5, 321)
				rowClientHistory("HBool45") = db.GetBooleanNE(ClientHistorySelect5, 322)
				rowClientHistory("HBool46") = db.GetBooleanNE(ClientHistorySelect5, 323)
				rowClientHistory("HBool47") = db.GetBooleanNE(ClientHistorySelect5, 324)
				rowClientHistory("HBool48") = db.GetBooleanNE(ClientHistorySelect5, 325)
				' Ordinal 326 is the highest one read, so the select must return at least 327
				' columns for this last read to find its value.
				rowClientHistory("HBool49") = db.GetBooleanNE(ClientHistorySelect5, 326)
			End If
		End Sub

#End Region

	End Class

End Namespace
