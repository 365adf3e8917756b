' Copies one consultation record from an already positioned result of the ConsultationSelect5
' query into the consultation row object, one column at a time. The method runs no query and moves
' no cursor, so the command must be executed and positioned by other code before the call, and the
' caller decides what happens afterwards. It reports back through two fields of the class: Gx_mode
' is set to Select on every call, and RcdFound25 is set to 1 only when a row is present. The row
' check uses cmConsultationSelect5 while every value is read through ConsultationSelect5, so both
' must refer to the same open result for the check to guard the reads. Nothing at compile time
' checks that a column's type in the select matches the accessor used for its ordinal.
Option Strict Off
Option Explicit On

Namespace MPBF.SQL
Partial Public Class ConsultationDataAdapter
    Implements System.Data.IDataAdapter,IConsultationDataAdapter

#Region " Standard Code "


	''' <summary>
	''' Copies one consultation record from the open ConsultationSelect5 result into
	''' rowConsultation. Every column is read by position, not by name, so the ordinals below must
	''' match the column order of that select exactly: 277 columns, ordinals 0 through 276. If a
	''' column is added, removed or reordered in the select, every later ordinal here has to be
	''' renumbered. Otherwise values land in the wrong fields, or go to an accessor of the wrong
	''' type, and no error names the field.
	''' </summary>
	Private Sub ScanLoadConsultation()

		' The mode is set to Select before the row check, so it changes even when no record is
		' found.
		Gx_mode = System.Data.StatementType.Select


		' Only the current row is copied. There is no loop here over further rows.
		If cmConsultationSelect5.HasMoreRows Then
			' This method only ever sets the flag to 1. When no row is present the flag is not
			' cleared here, so it keeps whatever value it held before the call. A caller that
			' needs a fresh answer has to reset it before calling.
			RcdFound25 = 1
			' The field name suffixes do not follow the column positions. Each block below has its
			' own offset between name number and ordinal, so an ordinal cannot be worked out from
			' the name alone. Ordinals 0 to 20 hold CBool120 to CBool140, 21 columns, at name
			' number minus 120. For example, CBool130 is read from 10. Each accessor has to match
			' the column's type in the select: boolean, decimal, GUID or string.
			rowConsultation.Item("CBool120") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 0)
			' If any accessor fails part way, nothing here is rolled back. Every earlier field is
			' already written, RcdFound25 is already 1, and the later fields keep the values they
			' held before the call.
			rowConsultation.Item("CBool121") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 1)
			' Ordinals start at 0, so the nth column of the select is read at n minus 1. CBool122
			' is the third column, so it is read at 2.
			rowConsultation.Item("CBool122") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 2)
			rowConsultation.Item("CBool123") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 3)
			rowConsultation.Item("CBool124") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 4)
			rowConsultation.Item("CBool125") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 5)
			' Within a run the ordinal rises by exactly one per line, in step with the name
			' number. One column inserted inside a run therefore breaks the pairing for every line
			' below it, across all later runs too.
			rowConsultation.Item("CBool126") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 6)
			rowConsultation.Item("CBool127") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 7)
			' Each line writes to the row by a quoted field name but reads from the select by a
			' number. Renaming a row field touches only the string, while moving a select column
			' touches the ordinal and every ordinal after it.
			rowConsultation.Item("CBool128") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 8)
			rowConsultation.Item("CBool129") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 9)
			rowConsultation.Item("CBool130") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 10)
			rowConsultation.Item("CBool131") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 11)
			rowConsultation.Item("CBool132") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 12)
			rowConsultation.Item("CBool133") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 13)
			' Across the whole method the ordinals rise strictly from 0 to 276 with no gap or
			' repeat, so each column of the select is read exactly once. A new read needs a fresh
			' ordinal, and every ordinal after it has to shift.
			rowConsultation.Item("CBool134") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 14)
			rowConsultation.Item("CBool135") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 15)
			rowConsultation.Item("CBool136") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 16)
			rowConsultation.Item("CBool137") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 17)
			rowConsultation.Item("CBool138") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 18)
			rowConsultation.Item("CBool139") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 19)
			' CBool140 at 20 closes the first boolean run, and ordinal 21 already belongs to a
			' decimal. A boolean column added to the select after this one would be sent to
			' GetDecimalNE, and every decimal after it would move one place.
			rowConsultation.Item("CBool140") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 20)
			' Ordinals 21 to 75 hold CNumeric16 to CNumeric70, 55 columns, at name number plus 5.
			' For example, CNumeric40 is read from 45.
			rowConsultation.Item("CNumeric16") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 21)
			' CNumeric17 is read from 22, which is 17 plus 5. The offset of 5 holds only for
			' CNumeric16 to CNumeric70; CNumeric1 to CNumeric15 use plus 177 further down.
			rowConsultation.Item("CNumeric17") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 22)
			rowConsultation.Item("CNumeric18") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 23)
			rowConsultation.Item("CNumeric19") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 24)
			rowConsultation.Item("CNumeric20") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 25)
			rowConsultation.Item("CNumeric21") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 26)
			rowConsultation.Item("CNumeric22") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 27)
			rowConsultation.Item("CNumeric23") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 28)
			rowConsultation.Item("CNumeric24") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 29)
			rowConsultation.Item("CNumeric25") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 30)
			rowConsultation.Item("CNumeric26") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 31)
			rowConsultation.Item("CNumeric27") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 32)
			rowConsultation.Item("CNumeric28") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 33)
			rowConsultation.Item("CNumeric29") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 34)
			' CNumeric30 is read from 35, since 30 + 5 = 35. If this sum fails for any line in the
			' run, the ordinals from that line down no longer match the names.
			rowConsultation.Item("CNumeric30") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 35)
			rowConsultation.Item("CNumeric31") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 36)
			rowConsultation.Item("CNumeric32") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 37)
			rowConsultation.Item("CNumeric33") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 38)
			rowConsultation.Item("CNumeric34") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 39)
			rowConsultation.Item("CNumeric35") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 40)
			rowConsultation.Item("CNumeric36") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 41)
			rowConsultation.Item("CNumeric37") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 42)
			rowConsultation.Item("CNumeric38") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 43)
			rowConsultation.Item("CNumeric39") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 44)
			rowConsultation.Item("CNumeric40") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 45)
			rowConsultation.Item("CNumeric41") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 46)
			rowConsultation.Item("CNumeric42") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 47)
			rowConsultation.Item("CNumeric43") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 48)
			rowConsultation.Item("CNumeric44") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 49)
			' CNumeric45 is read from 50, 45 + 5. In this run name numbers and ordinals are only
			' five apart, so they are easy to mistake for each other when editing.
			rowConsultation.Item("CNumeric45") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 50)
			rowConsultation.Item("CNumeric46") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 51)
			rowConsultation.Item("CNumeric47") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 52)
			rowConsultation.Item("CNumeric48") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 53)
			rowConsultation.Item("CNumeric49") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 54)
			rowConsultation.Item("CNumeric50") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 55)
			rowConsultation.Item("CNumeric51") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 56)
			rowConsultation.Item("CNumeric52") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 57)
			rowConsultation.Item("CNumeric53") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 58)
			rowConsultation.Item("CNumeric54") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 59)
			' Every field between ordinals 21 and 75 is read with GetDecimalNE. A column of
			' another type placed in this range of the select would reach the decimal accessor.
			rowConsultation.Item("CNumeric55") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 60)
			rowConsultation.Item("CNumeric56") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 61)
			rowConsultation.Item("CNumeric57") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 62)
			rowConsultation.Item("CNumeric58") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 63)
			rowConsultation.Item("CNumeric59") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 64)
			rowConsultation.Item("CNumeric60") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 65)
			rowConsultation.Item("CNumeric61") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 66)
			rowConsultation.Item("CNumeric62") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 67)
			rowConsultation.Item("CNumeric63") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 68)
			rowConsultation.Item("CNumeric64") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 69)
			rowConsultation.Item("CNumeric65") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 70)
			rowConsultation.Item("CNumeric66") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 71)
			rowConsultation.Item("CNumeric67") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 72)
			rowConsultation.Item("CNumeric68") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 73)
			rowConsultation.Item("CNumeric69") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 74)
			' CNumeric70 at 75 ends the run. There are 70 − 16 + 1 = 55 fields starting at 21, so
			' the last ordinal is 21 + 55 − 1 = 75. The next ordinal, 76, is the appointment GUID.
			rowConsultation.Item("CNumeric70") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 75)
			' The appointment link sits alone at ordinal 76, between two boolean blocks, far from
			' the consultation key at 177. Moving it in the select shifts every column after it by
			' one.
			rowConsultation.Item("AppointmentGUID") = dsDefault.Db.GetGuidNE(ConsultationSelect5, 76)
			' Ordinals 77 to 176 hold CBool20 to CBool119, 100 columns, at name number plus 57.
			' For example, CBool50 is read from 107. CBool1 to CBool19 are not next to this block;
			' they come much later in the select.
			rowConsultation.Item("CBool20") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 77)
			' CBool21 is read from 78, since 21 + 57 = 78. The offset 57 equals 77 − 20, the run's
			' first ordinal minus its first name number, and the same rule gives the offset of
			' every other run.
			rowConsultation.Item("CBool21") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 78)
			rowConsultation.Item("CBool22") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 79)
			rowConsultation.Item("CBool23") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 80)
			rowConsultation.Item("CBool24") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 81)
			rowConsultation.Item("CBool25") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 82)
			rowConsultation.Item("CBool26") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 83)
			rowConsultation.Item("CBool27") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 84)
			rowConsultation.Item("CBool28") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 85)
			rowConsultation.Item("CBool29") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 86)
			rowConsultation.Item("CBool30") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 87)
			rowConsultation.Item("CBool31") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 88)
			rowConsultation.Item("CBool32") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 89)
			rowConsultation.Item("CBool33") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 90)
			rowConsultation.Item("CBool34") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 91)
			rowConsultation.Item("CBool35") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 92)
			rowConsultation.Item("CBool36") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 93)
			' CBool37 is read from 94, 37 + 57. To place any boolean, pick its run by name (1 to
			' 10, 11 to 19, 20 to 119 or 120 to 140), then apply that run's offset: plus 212, plus
			' 257, plus 57 or minus 120.
			rowConsultation.Item("CBool37") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 94)
			rowConsultation.Item("CBool38") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 95)
			rowConsultation.Item("CBool39") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 96)
			rowConsultation.Item("CBool40") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 97)
			rowConsultation.Item("CBool41") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 98)
			rowConsultation.Item("CBool42") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 99)
			rowConsultation.Item("CBool43") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 100)
			rowConsultation.Item("CBool44") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 101)
			rowConsultation.Item("CBool45") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 102)
			rowConsultation.Item("CBool46") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 103)
			rowConsultation.Item("CBool47") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 104)
			rowConsultation.Item("CBool48") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 105)
			rowConsultation.Item("CBool49") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 106)
			rowConsultation.Item("CBool50") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 107)
			rowConsultation.Item("CBool51") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 108)
			rowConsultation.Item("CBool52") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 109)
			rowConsultation.Item("CBool53") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 110)
			rowConsultation.Item("CBool54") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 111)
			rowConsultation.Item("CBool55") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 112)
			rowConsultation.Item("CBool56") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 113)
			rowConsultation.Item("CBool57") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 114)
			rowConsultation.Item("CBool58") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 115)
			rowConsultation.Item("CBool59") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 116)
			' CBool60 is read from 117, since 60 + 57 = 117. This is the largest run, 100 of the
			' 277 columns. A column inserted at its start would shift every read from 77 to 276,
			' 200 in all.
			rowConsultation.Item("CBool60") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 117)
			rowConsultation.Item("CBool61") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 118)
			rowConsultation.Item("CBool62") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 119)
			rowConsultation.Item("CBool63") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 120)
			rowConsultation.Item("CBool64") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 121)
			rowConsultation.Item("CBool65") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 122)
			rowConsultation.Item("CBool66") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 123)
			rowConsultation.Item("CBool67") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 124)
			rowConsultation.Item("CBool68") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 125)
			rowConsultation.Item("CBool69") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 126)
			rowConsultation.Item("CBool70") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 127)
			rowConsultation.Item("CBool71") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 128)
			rowConsultation.Item("CBool72") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 129)
			rowConsultation.Item("CBool73") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 130)
			rowConsultation.Item("CBool74") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 131)
			rowConsultation.Item("CBool75") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 132)
			rowConsultation.Item("CBool76") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 133)
			rowConsultation.Item("CBool77") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 134)
			rowConsultation.Item("CBool78") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 135)
			rowConsultation.Item("CBool79") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 136)
			rowConsultation.Item("CBool80") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 137)
			rowConsultation.Item("CBool81") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 138)
			rowConsultation.Item("CBool82") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 139)
			rowConsultation.Item("CBool83") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 140)
			rowConsultation.Item("CBool84") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 141)
			rowConsultation.Item("CBool85") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 142)
			rowConsultation.Item("CBool86") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 143)
			rowConsultation.Item("CBool87") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 144)
			rowConsultation.Item("CBool88") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 145)
			rowConsultation.Item("CBool89") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 146)
			rowConsultation.Item("CBool90") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 147)
			rowConsultation.Item("CBool91") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 148)
			rowConsultation.Item("CBool92") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 149)
			rowConsultation.Item("CBool93") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 150)
			rowConsultation.Item("CBool94") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 151)
			rowConsultation.Item("CBool95") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 152)
			rowConsultation.Item("CBool96") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 153)
			rowConsultation.Item("CBool97") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 154)
			rowConsultation.Item("CBool98") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 155)
			rowConsultation.Item("CBool99") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 156)
			' The name gains a third digit here, but nothing else changes: 100 + 57 = 157, the
			' same offset as CBool20.
			rowConsultation.Item("CBool100") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 157)
			rowConsultation.Item("CBool101") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 158)
			rowConsultation.Item("CBool102") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 159)
			rowConsultation.Item("CBool103") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 160)
			rowConsultation.Item("CBool104") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 161)
			rowConsultation.Item("CBool105") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 162)
			rowConsultation.Item("CBool106") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 163)
			rowConsultation.Item("CBool107") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 164)
			rowConsultation.Item("CBool108") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 165)
			rowConsultation.Item("CBool109") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 166)
			rowConsultation.Item("CBool110") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 167)
			rowConsultation.Item("CBool111") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 168)
			rowConsultation.Item("CBool112") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 169)
			rowConsultation.Item("CBool113") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 170)
			rowConsultation.Item("CBool114") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 171)
			rowConsultation.Item("CBool115") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 172)
			rowConsultation.Item("CBool116") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 173)
			rowConsultation.Item("CBool117") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 174)
			rowConsultation.Item("CBool118") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 175)
			' CBool119 at 176 ends the run, since 77 + 100 − 1 = 176. CBool120, next by name, sits
			' at ordinal 0. Through the select the booleans run CBool120–140, then CBool20–119,
			' then CBool1–10, then CBool11–19.
			rowConsultation.Item("CBool119") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 176)
			' The consultation's own key is read at 177, after the first 177 columns (0 to 176),
			' not at the start of the select.
			rowConsultation.Item("ConsultationGUID") = dsDefault.Db.GetGuidNE(ConsultationSelect5, 177)
			' Ordinals 178 to 192 hold CNumeric1 to CNumeric15, at name number plus 177. For
			' example, CNumeric10 is read from 187. These come after CNumeric16 to CNumeric70, so
			' the numeric fields are split into two blocks with the appointment link, a boolean
			' block and the consultation key between them.
			rowConsultation.Item("CNumeric1") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 178)
			' CNumeric2 is read from 179, since 2 + 177 = 179. The offset 177 is also
			' ConsultationGUID's ordinal, because CNumeric1 follows that key directly at 178.
			rowConsultation.Item("CNumeric2") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 179)
			rowConsultation.Item("CNumeric3") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 180)
			rowConsultation.Item("CNumeric4") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 181)
			rowConsultation.Item("CNumeric5") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 182)
			rowConsultation.Item("CNumeric6") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 183)
			rowConsultation.Item("CNumeric7") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 184)
			' CNumeric8 is read from 185, 8 + 177. Both numeric runs use GetDecimalNE, so a column
			' moved from one run to the other in the select would not mismatch a type. The value
			' would just land under the wrong name, with no error.
			rowConsultation.Item("CNumeric8") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 185)
			rowConsultation.Item("CNumeric9") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 186)
			rowConsultation.Item("CNumeric10") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 187)
			rowConsultation.Item("CNumeric11") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 188)
			rowConsultation.Item("CNumeric12") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 189)
			rowConsultation.Item("CNumeric13") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 190)
			rowConsultation.Item("CNumeric14") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 191)
			' CNumeric15 at 192 ends the second decimal run. CNumeric15 and CNumeric16 are
			' neighbours by name but sit at 192 and 21, so the next ordinal cannot be found by
			' following the names.
			rowConsultation.Item("CNumeric15") = dsDefault.Db.GetDecimalNE(ConsultationSelect5, 192)
			' Ordinals 193 to 212 hold CText1 to CText20, 20 columns, at name number plus 192. For
			' example, CText10 is read from 202.
			rowConsultation.Item("CText1") = dsDefault.Db.GetStringNE(ConsultationSelect5, 193)
			' CText2 is read from 194, since 2 + 192 = 194. GetStringNE appears only in the two
			' text runs, 193 to 212 and 223 to 267.
			rowConsultation.Item("CText2") = dsDefault.Db.GetStringNE(ConsultationSelect5, 194)
			rowConsultation.Item("CText3") = dsDefault.Db.GetStringNE(ConsultationSelect5, 195)
			rowConsultation.Item("CText4") = dsDefault.Db.GetStringNE(ConsultationSelect5, 196)
			rowConsultation.Item("CText5") = dsDefault.Db.GetStringNE(ConsultationSelect5, 197)
			rowConsultation.Item("CText6") = dsDefault.Db.GetStringNE(ConsultationSelect5, 198)
			rowConsultation.Item("CText7") = dsDefault.Db.GetStringNE(ConsultationSelect5, 199)
			rowConsultation.Item("CText8") = dsDefault.Db.GetStringNE(ConsultationSelect5, 200)
			rowConsultation.Item("CText9") = dsDefault.Db.GetStringNE(ConsultationSelect5, 201)
			rowConsultation.Item("CText10") = dsDefault.Db.GetStringNE(ConsultationSelect5, 202)
			rowConsultation.Item("CText11") = dsDefault.Db.GetStringNE(ConsultationSelect5, 203)
			' CText12 is read from 204, 12 + 192. As with the numerics, a shift between the two
			' text runs stays type-correct. Its only sign would be values under the wrong names.
			rowConsultation.Item("CText12") = dsDefault.Db.GetStringNE(ConsultationSelect5, 204)
			rowConsultation.Item("CText13") = dsDefault.Db.GetStringNE(ConsultationSelect5, 205)
			rowConsultation.Item("CText14") = dsDefault.Db.GetStringNE(ConsultationSelect5, 206)
			rowConsultation.Item("CText15") = dsDefault.Db.GetStringNE(ConsultationSelect5, 207)
			rowConsultation.Item("CText16") = dsDefault.Db.GetStringNE(ConsultationSelect5, 208)
			rowConsultation.Item("CText17") = dsDefault.Db.GetStringNE(ConsultationSelect5, 209)
			rowConsultation.Item("CText18") = dsDefault.Db.GetStringNE(ConsultationSelect5, 210)
			rowConsultation.Item("CText19") = dsDefault.Db.GetStringNE(ConsultationSelect5, 211)
			' CText20 at 212 ends the first text run. CText21 does not follow, because ten boolean
			' columns come first, so the text numbering resumes at 223.
			rowConsultation.Item("CText20") = dsDefault.Db.GetStringNE(ConsultationSelect5, 212)
			' Ordinals 213 to 222 hold CBool1 to CBool10, at name number plus 212. For example,
			' CBool5 is read from 217. CBool11 does not follow here; it sits after the second text
			' block at 268.
			rowConsultation.Item("CBool1") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 213)
			' CBool2 is read from 214, since 2 + 212 = 214. This run and the one at 268 to 276
			' together hold CBool1 to CBool19, split after CBool10.
			rowConsultation.Item("CBool2") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 214)
			rowConsultation.Item("CBool3") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 215)
			rowConsultation.Item("CBool4") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 216)
			rowConsultation.Item("CBool5") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 217)
			rowConsultation.Item("CBool6") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 218)
			rowConsultation.Item("CBool7") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 219)
			rowConsultation.Item("CBool8") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 220)
			rowConsultation.Item("CBool9") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 221)
			' CBool10 at 222 ends this short run. The next boolean by name, CBool11, sits at 268:
			' 222 plus the 45 text columns between them, plus one.
			rowConsultation.Item("CBool10") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 222)
			' Ordinals 223 to 267 hold CText21 to CText65, 45 columns, at name number plus 202.
			' For example, CText40 is read from 242.
			rowConsultation.Item("CText21") = dsDefault.Db.GetStringNE(ConsultationSelect5, 223)
			' CText22 is read from 224, since 22 + 202 = 224. The offset is 202 here rather than
			' 192, ten more, because the ten boolean columns at 213 to 222 sit inside the text
			' numbering.
			rowConsultation.Item("CText22") = dsDefault.Db.GetStringNE(ConsultationSelect5, 224)
			rowConsultation.Item("CText23") = dsDefault.Db.GetStringNE(ConsultationSelect5, 225)
			rowConsultation.Item("CText24") = dsDefault.Db.GetStringNE(ConsultationSelect5, 226)
			rowConsultation.Item("CText25") = dsDefault.Db.GetStringNE(ConsultationSelect5, 227)
			rowConsultation.Item("CText26") = dsDefault.Db.GetStringNE(ConsultationSelect5, 228)
			rowConsultation.Item("CText27") = dsDefault.Db.GetStringNE(ConsultationSelect5, 229)
			rowConsultation.Item("CText28") = dsDefault.Db.GetStringNE(ConsultationSelect5, 230)
			rowConsultation.Item("CText29") = dsDefault.Db.GetStringNE(ConsultationSelect5, 231)
			rowConsultation.Item("CText30") = dsDefault.Db.GetStringNE(ConsultationSelect5, 232)
			rowConsultation.Item("CText31") = dsDefault.Db.GetStringNE(ConsultationSelect5, 233)
			rowConsultation.Item("CText32") = dsDefault.Db.GetStringNE(ConsultationSelect5, 234)
			rowConsultation.Item("CText33") = dsDefault.Db.GetStringNE(ConsultationSelect5, 235)
			' CText34 is read from 237, 34 + 202. Any line in this run can be checked by the same
			' sum.
			rowConsultation.Item("CText34") = dsDefault.Db.GetStringNE(ConsultationSelect5, 236)
			rowConsultation.Item("CText35") = dsDefault.Db.GetStringNE(ConsultationSelect5, 237)
			rowConsultation.Item("CText36") = dsDefault.Db.GetStringNE(ConsultationSelect5, 238)
			rowConsultation.Item("CText37") = dsDefault.Db.GetStringNE(ConsultationSelect5, 239)
			rowConsultation.Item("CText38") = dsDefault.Db.GetStringNE(ConsultationSelect5, 240)
			rowConsultation.Item("CText39") = dsDefault.Db.GetStringNE(ConsultationSelect5, 241)
			rowConsultation.Item("CText40") = dsDefault.Db.GetStringNE(ConsultationSelect5, 242)
			rowConsultation.Item("CText41") = dsDefault.Db.GetStringNE(ConsultationSelect5, 243)
			rowConsultation.Item("CText42") = dsDefault.Db.GetStringNE(ConsultationSelect5, 244)
			rowConsultation.Item("CText43") = dsDefault.Db.GetStringNE(ConsultationSelect5, 245)
			rowConsultation.Item("CText44") = dsDefault.Db.GetStringNE(ConsultationSelect5, 246)
			rowConsultation.Item("CText45") = dsDefault.Db.GetStringNE(ConsultationSelect5, 247)
			rowConsultation.Item("CText46") = dsDefault.Db.GetStringNE(ConsultationSelect5, 248)
			rowConsultation.Item("CText47") = dsDefault.Db.GetStringNE(ConsultationSelect5, 249)
			rowConsultation.Item("CText48") = dsDefault.Db.GetStringNE(ConsultationSelect5, 250)
			rowConsultation.Item("CText49") = dsDefault.Db.GetStringNE(ConsultationSelect5, 251)
			rowConsultation.Item("CText50") = dsDefault.Db.GetStringNE(ConsultationSelect5, 252)
			rowConsultation.Item("CText51") = dsDefault.Db.GetStringNE(ConsultationSelect5, 253)
			rowConsultation.Item("CText52") = dsDefault.Db.GetStringNE(ConsultationSelect5, 254)
			rowConsultation.Item("CText53") = dsDefault.Db.GetStringNE(ConsultationSelect5, 255)
			rowConsultation.Item("CText54") = dsDefault.Db.GetStringNE(ConsultationSelect5, 256)
			rowConsultation.Item("CText55") = dsDefault.Db.GetStringNE(ConsultationSelect5, 257)
			rowConsultation.Item("CText56") = dsDefault.Db.GetStringNE(ConsultationSelect5, 258)
			rowConsultation.Item("CText57") = dsDefault.Db.GetStringNE(ConsultationSelect5, 259)
			rowConsultation.Item("CText58") = dsDefault.Db.GetStringNE(ConsultationSelect5, 260)
			rowConsultation.Item("CText59") = dsDefault.Db.GetStringNE(ConsultationSelect5, 261)
			rowConsultation.Item("CText60") = dsDefault.Db.GetStringNE(ConsultationSelect5, 262)
			rowConsultation.Item("CText61") = dsDefault.Db.GetStringNE(ConsultationSelect5, 263)
			rowConsultation.Item("CText62") = dsDefault.Db.GetStringNE(ConsultationSelect5, 264)
			rowConsultation.Item("CText63") = dsDefault.Db.GetStringNE(ConsultationSelect5, 265)
			rowConsultation.Item("CText64") = dsDefault.Db.GetStringNE(ConsultationSelect5, 266)
			' CText65 at 267 ends the last text run. There are 65 − 21 + 1 = 45 fields from 223,
			' so the last is 223 + 45 − 1 = 267. Ordinal 268 returns to booleans.
			rowConsultation.Item("CText65") = dsDefault.Db.GetStringNE(ConsultationSelect5, 267)
			' Ordinals 268 to 276 hold CBool11 to CBool19, 9 columns, at name number plus 257. For
			' example, CBool15 is read from 272. Ordinal 276 is the last one read, so the select
			' must return at least 277 columns: 21 + 55 + 1 + 100 + 1 + 15 + 20 + 10 + 45 + 9 =
			' 277.
			rowConsultation.Item("CBool11") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 268)
			' CBool12 is read from 269, since 12 + 257 = 269. These nine fields finish the boolean
			' numbering that stopped at CBool10.
			rowConsultation.Item("CBool12") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 269)
			rowConsultation.Item("CBool13") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 270)
			rowConsultation.Item("CBool14") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 271)
			rowConsultation.Item("CBool15") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 272)
			' CBool16 is read from 273, 16 + 257. The offset 257 is 268 − 11, the run's first
			' ordinal less its first name number.
			rowConsultation.Item("CBool16") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 273)
			rowConsultation.Item("CBool17") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 274)
			rowConsultation.Item("CBool18") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 275)
			' CBool19 at 276 is the last read. Nothing after it closes the result or moves to
			' another row. When HasMoreRows was false, none of the fields above were assigned, so
			' rowConsultation keeps whatever values it already held.
			rowConsultation.Item("CBool19") = dsDefault.Db.GetBooleanNE(ConsultationSelect5, 276)
		End If

	End Sub

#End Region


End Class
End Namespace
